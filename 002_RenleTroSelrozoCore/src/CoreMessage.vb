' Base contract for every service message: it carries a timestamp plus an error code and message,
' all three required and serialized in that order, so derived responses report success or failure
' the same way.
Imports System.Runtime.Serialization

<DataContract()>
Public MustInherit Class CoreMessage

    <DataMember(IsRequired:=True, Order:=0)>
    Public CurrentTime As Date

    <DataMember(IsRequired:=True, Order:=1)>
    Public ErrCode As ErrorCode

    <DataMember(IsRequired:=True, Order:=2)>
    Public ErrMsg As String

    Public Sub New()
        CurrentTime = Date.Now
        ErrCode = ErrorCode.Success
        ErrMsg = ""
    End Sub

    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        Me.New()
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub

    ''' <summary>
    ''' Copies the source's timestamp instead of taking the current time, unlike the other
    ''' constructors.
    ''' </summary>
    Public Sub New(Msg As CoreMessage)
        CurrentTime = Msg.CurrentTime
        ErrCode = Msg.ErrCode
        ErrMsg = Msg.ErrMsg
    End Sub

    ''' <summary>
    ''' Leaves CurrentTime unchanged, whereas ClearError also restamps it.
    ''' </summary>
    Public Sub SetError(ErrCode As ErrorCode, ErrMsg As String)
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub

    Public Sub ClearError()
        CurrentTime = Date.Now
        ErrCode = ErrorCode.Success
        ErrMsg = ""
    End Sub

    Public ReadOnly Property IsError As Boolean
        Get
            Return ErrCode <> ErrorCode.Success
        End Get
    End Property

    Public ReadOnly Property IsTxError As Boolean
        Get
            ' Relies on enum order: any code numerically at or above DatabaseError counts, so new
            ' codes must be placed with that in mind.
            Return ErrCode >= ErrorCode.DatabaseError
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return String.Format(
        "ErrCode: {0}, ErrMsg: {1}",
         ErrCode.ToString,
         ErrMsg)
    End Function
End Class
