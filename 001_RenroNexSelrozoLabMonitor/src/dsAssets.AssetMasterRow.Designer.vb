Option Strict Off
Option Explicit On

Partial Public Class dsAssets
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AssetMasterRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Facility() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.FacilityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40268), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.FacilityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ChemArea() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ChemAreaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40402), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ChemAreaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpheraID() As Integer
            Get
                Return CType(Me(Me.tableAssetMaster.SpheraIDColumn),Integer)
            End Get
            Set
                Me(Me.tableAssetMaster.SpheraIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CASNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.CASNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40536), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.CASNumberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40672), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property RequestorId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.RequestorIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40798), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.RequestorIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Requestor() As String
            Get
                Return CType(Me(Me.tableAssetMaster.RequestorColumn),String)
            End Get
            Set
                Me(Me.tableAssetMaster.RequestorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TagColor() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.TagColorColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(40938), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.TagColorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SelrozoImport() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.SelrozoImportColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41072), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.SelrozoImportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Vendor() As String
            Get
                Return CType(Me(Me.tableAssetMaster.VendorColumn),String)
            End Get
            Set
                Me(Me.tableAssetMaster.VendorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property VendorPart() As String
            Get
                Return CType(Me(Me.tableAssetMaster.VendorPartColumn),String)
            End Get
            Set
                Me(Me.tableAssetMaster.VendorPartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MFRId() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.MFRIdColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41214), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.MFRIdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MFRName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.MFRNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41342), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.MFRNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MFRPart() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.MFRPartColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41474), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.MFRPartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ProductCode() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ProductCodeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41606), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ProductCodeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Status() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.StatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41746), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.StatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Quantity() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.QuantityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(41876), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.QuantityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property UOM() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.UOMColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42010), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.UOMColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ConsumeDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ConsumeDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42134), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ConsumeDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property TimeStamp() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.TimeStampColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42274), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.TimeStampColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ApprovedUse() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ApprovedUseColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42410), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ApprovedUseColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LastUsedByEmp() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.LastUsedByEmpColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42550), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.LastUsedByEmpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property LastUsedByName() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.LastUsedByNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42694), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.LastUsedByNameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ExpectedReturnDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ExpectedReturnDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42840), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ExpectedReturnDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Contaminated() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.ContaminatedColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(42994), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.ContaminatedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Remarks() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.RemarksColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(43136), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.RemarksColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Field1Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.Field1NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(43268), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.Field1NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Field1Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.Field1ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(43406), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.Field1ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Field2Name() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.Field2NameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(43546), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.Field2NameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Field2Value() As String
            Get
                Try 
                    Return CType(Me(Me.tableAssetMaster.Field2ValueColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(dl4pTOyHsMQbSo8Rxd.bymALRf1lpiBkvXQPs.xCSO3UNEAK(43684), e)
                End Try
            End Get
            Set
                Me(Me.tableAssetMaster.Field2ValueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRFIDTIDNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.RFIDTIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRFIDTIDNull()
            Me(Me.tableAssetMaster.RFIDTIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTagFilterValueNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.TagFilterValueColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTagFilterValueNull()
            Me(Me.tableAssetMaster.TagFilterValueColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTagTypeNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.TagTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTagTypeNull()
            Me(Me.tableAssetMaster.TagTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCreateDateNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.CreateDateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCreateDateNull()
            Me(Me.tableAssetMaster.CreateDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLastSeenStationNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.LastSeenStationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLastSeenStationNull()
            Me(Me.tableAssetMaster.LastSeenStationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsLastSeenNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.LastSeenColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetLastSeenNull()
            Me(Me.tableAssetMaster.LastSeenColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFacilityNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.FacilityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFacilityNull()
            Me(Me.tableAssetMaster.FacilityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsChemAreaNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.ChemAreaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetChemAreaNull()
            Me(Me.tableAssetMaster.ChemAreaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCASNumberNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.CASNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCASNumberNull()
            Me(Me.tableAssetMaster.CASNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNameNull() As Boolean
            Return Me.IsNull(Me.tableAssetMaster.NameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNameNull()
            Me(Me.tableAssetMaster.NameColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
