Imports System.Runtime.Serialization
Imports RenleTro.Selrozo

''' <summary>
''' Unlike the other list replies, this parameterless constructor leaves ObservationList as
''' Nothing. A list must be assigned before items are added.
''' </summary>
<Serializable(), DataContract()> _
Public Class ObservationLogListResponse
    Inherits CoreMessage

    ''' <summary>
    ''' This property is only intended to be used with a response message. It represents the Observation record count of
    '''  the underlying ObservationList.
    '''   The reason for this is that when a null object is passed beween the client & server, the value of the items therein
    '''   are all set to Nothing when passed. So checking of things such as a record Count of objects passed back is 
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    ''' <summary>
    ''' ListCnt is not computed from this list. Whoever fills the list must set the count as
    ''' well.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public ObservationList As Generic.List(Of Observation)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' None of the error constructors in this file create the list. An error reply carries a
    ''' Nothing list and a ListCnt of 0.
    ''' </summary>
    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class PhysInvDetailListResponse
    Inherits CoreMessage

    ''' <summary>
    ''' ListCnt is separate from PhysInvDetailList.Count and must be set together with it.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public PhysInvDetailList As Generic.List(Of PhysInvDetail)
    Public Sub New()
        MyBase.New()
        PhysInvDetailList = New Generic.List(Of PhysInvDetail)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class PhysInvMasterListResponse
    Inherits CoreMessage

    ''' <summary>
    ''' ListCnt is separate from PhysInvMstrList.Count and must be set together with it.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public PhysInvMstrList As Generic.List(Of PhysInvMaster)
    Public Sub New()
        MyBase.New()
        PhysInvMstrList = New Generic.List(Of PhysInvMaster)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class SpheraChemAreaListResponse
    Inherits CoreMessage

    ' Used by the MS Web Services. When the object is passed from the WebService back to the client
    '  an object passed from client to Web Service is reinstated but with every element uninitialized.
    '  The purpose here is to allow the receipient to know how many elements the returned object List
    '  contains
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    ''' <summary>
    ''' The constructor starts with an empty list, so a reply built this way sends an empty list
    ''' rather than a nil one.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public ChemAreaList As Generic.List(Of SpheraChemArea)
    Public Sub New()
        MyBase.New()
        ChemAreaList = New Generic.List(Of SpheraChemArea)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class SpheraChemicalListResponse
    Inherits CoreMessage

    ' Used by the MS Web Services. When the object is passed from the WebService back to the client
    '  an object passed from client to Web Service is reinstated but with every element uninitialized.
    '  The purpose here is to allow the receipient to know how many elements the returned object List
    '  contains
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public ChemicalList As Generic.List(Of SpheraChemical)
    Public Sub New()
        MyBase.New()
        ChemicalList = New Generic.List(Of SpheraChemical)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class SpheraFacilityListResponse
    Inherits CoreMessage

    ' Used by the MS Web Services. When the object is passed from the WebService back to the client
    '  an object passed from client to Web Service is reinstated but with every element uninitialized.
    '  The purpose here is to allow the receipient to know how many elements the returned object List
    '  contains
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    ''' <summary>
    ''' The element type keeps the SpheraFaciliy spelling of the class name.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public FacilityList As Generic.List(Of SpheraFaciliy)
    Public Sub New()
        MyBase.New()
        FacilityList = New Generic.List(Of SpheraFaciliy)
    End Sub


    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class

<Serializable(), DataContract()> _
Public Class SpheraUserListResponse
    Inherits CoreMessage

    ' Used by the MS Web Services. When the object is passed from the WebService back to the client
    '  an object passed from client to Web Service is reinstated but with every element uninitialized.
    '  The purpose here is to allow the receipient to know how many elements the returned object List
    '  contains
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public UserList As Generic.List(Of SpheraUser)
    Public Sub New()
        MyBase.New()
        UserList = New Generic.List(Of SpheraUser)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class
