Option Strict Off
Option Explicit On

Partial Public Class dsAssets
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AssetMasterDataTable
        Inherits Global.System.Data.TypedTableBase(Of AssetMasterRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property SelrozoImportColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnSelrozoImport
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VendorColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVendor
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property VendorPartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVendorPart
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MFRIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMFRId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MFRNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMFRName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property MFRPartColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnMFRPart
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ProductCodeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnProductCode
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property StatusColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnStatus
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property QuantityColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnQuantity
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property UOMColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnUOM
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ConsumeDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnConsumeDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property TimeStampColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnTimeStamp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ApprovedUseColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnApprovedUse
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LastUsedByEmpColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastUsedByEmp
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property LastUsedByNameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnLastUsedByName
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ExpectedReturnDateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnExpectedReturnDate
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property ContaminatedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnContaminated
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property RemarksColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRemarks
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Field1NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField1Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Field1ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField1Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Field2NameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField2Name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property Field2ValueColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnField2Value
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0"),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As AssetMasterRow
            Get
                Return CType(Me.Rows(index),AssetMasterRow)
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddAssetMasterRow(ByVal row As AssetMasterRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddAssetMasterRow(ByVal RFIDEPC As String, ByVal RFIDTID As String, ByVal TagFilterValue As Byte, ByVal TagType As String, ByVal CreateDate As Date, ByVal LastSeenStation As String, ByVal LastSeen As Date, ByVal Facility As Integer, ByVal ChemArea As Integer, ByVal SpheraID As Integer, ByVal CASNumber As String, ByVal Name As String, ByVal RequestorId As Integer, ByVal Requestor As String, ByVal TagColor As String, ByVal SelrozoImport As Boolean, ByVal Vendor As String, ByVal VendorPart As String, ByVal MFRId As Integer, ByVal MFRName As String, ByVal MFRPart As String, ByVal ProductCode As String, ByVal Status As String, ByVal Quantity As Integer, ByVal UOM As String, ByVal ConsumeDate As Date, ByVal TimeStamp As Date, ByVal ApprovedUse As String, ByVal LastUsedByEmp As Integer, ByVal LastUsedByName As String, ByVal ExpectedReturnDate As Date, ByVal Contaminated As Boolean, ByVal Remarks As String, ByVal Field1Name As String, ByVal Field1Value As String, ByVal Field2Name As String, ByVal Field2Value As String) As AssetMasterRow
            Dim rowAssetMasterRow As AssetMasterRow = CType(Me.NewRow,AssetMasterRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, RFIDEPC, RFIDTID, TagFilterValue, TagType, CreateDate, LastSeenStation, LastSeen, Facility, ChemArea, SpheraID, CASNumber, Name, RequestorId, Requestor, TagColor, SelrozoImport, Vendor, VendorPart, MFRId, MFRName, MFRPart, ProductCode, Status, Quantity, UOM, ConsumeDate, TimeStamp, ApprovedUse, LastUsedByEmp, LastUsedByName, ExpectedReturnDate, Contaminated, Remarks, Field1Name, Field1Value, Field2Name, Field2Value}
            rowAssetMasterRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowAssetMasterRow)
            Return rowAssetMasterRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByRFIDEPC(ByVal RFIDEPC As String) As AssetMasterRow
            Return CType(Me.Rows.Find(New Object() {RFIDEPC}),AssetMasterRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As AssetMasterDataTable = CType(MyBase.Clone,AssetMasterDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New AssetMasterDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnrecordId = MyBase.Columns("recordId")
            Me.columnRFIDEPC = MyBase.Columns("RFIDEPC")
            Me.columnRFIDTID = MyBase.Columns("RFIDTID")
            Me.columnTagFilterValue = MyBase.Columns("TagFilterValue")
            Me.columnTagType = MyBase.Columns("TagType")
            Me.columnCreateDate = MyBase.Columns("CreateDate")
            Me.columnLastSeenStation = MyBase.Columns("LastSeenStation")
            Me.columnLastSeen = MyBase.Columns("LastSeen")
            Me.columnFacility = MyBase.Columns("Facility")
            Me.columnChemArea = MyBase.Columns("ChemArea")
            Me.columnSpheraID = MyBase.Columns("SpheraID")
            Me.columnCASNumber = MyBase.Columns("CASNumber")
            Me.columnName = MyBase.Columns("Name")
            Me.columnRequestorId = MyBase.Columns("RequestorId")
            Me.columnRequestor = MyBase.Columns("Requestor")
            Me.columnTagColor = MyBase.Columns("TagColor")
            Me.columnSelrozoImport = MyBase.Columns("SelrozoImport")
            Me.columnVendor = MyBase.Columns("Vendor")
            Me.columnVendorPart = MyBase.Columns("VendorPart")
            Me.columnMFRId = MyBase.Columns("MFRId")
            Me.columnMFRName = MyBase.Columns("MFRName")
            Me.columnMFRPart = MyBase.Columns("MFRPart")
            Me.columnProductCode = MyBase.Columns("ProductCode")
            Me.columnStatus = MyBase.Columns("Status")
            Me.columnQuantity = MyBase.Columns("Quantity")
            Me.columnUOM = MyBase.Columns("UOM")
            Me.columnConsumeDate = MyBase.Columns("ConsumeDate")
            Me.columnTimeStamp = MyBase.Columns("TimeStamp")
            Me.columnApprovedUse = MyBase.Columns("ApprovedUse")
            Me.columnLastUsedByEmp = MyBase.Columns("LastUsedByEmp")
            Me.columnLastUsedByName = MyBase.Columns("LastUsedByName")
            Me.columnExpectedReturnDate = MyBase.Columns("ExpectedReturnDate")
            Me.columnContaminated = MyBase.Columns("Contaminated")
            Me.columnRemarks = MyBase.Columns("Remarks")
            Me.columnField1Name = MyBase.Columns("Field1Name")
            Me.columnField1Value = MyBase.Columns("Field1Value")
            Me.columnField2Name = MyBase.Columns("Field2Name")
            Me.columnField2Value = MyBase.Columns("Field2Value")
        End Sub
        
    End Class
    
End Class
