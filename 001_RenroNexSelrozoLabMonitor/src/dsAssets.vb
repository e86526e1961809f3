' Provides typed access to rows of two tables in the dsAssets data set: an activity report table
' and a physical-inventory master table. Each row class reads and writes its cells through the
' DataRow indexer, keyed by DataColumn objects held on a reference to its owning typed table
' rather than by column name strings. Every property getter except InventoryId casts the stored
' object to its declared type and turns the InvalidCastException that a DBNull cell causes into a
' StrongTypingException. The paired IsXNull and SetXNull methods let callers test for and store
' database nulls, so the safe order is to call IsXNull before reading a property whose column may
' hold DBNull.
Option Strict Off
Option Explicit On

Partial Public Class dsAssets
    Inherits Global.System.Data.DataSet
    
    Partial Public Class tblRptActivityRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' DebuggerNonUserCode makes the debugger step over this accessor when Just My Code is on,
        ''' so a break in a caller never lands here. The getter and setter index the row by the
        ''' table's SpheraNameColumn object, which skips a name lookup on each access.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property SpheraName() As String
            Get
                ' The Try exists because the indexer hands back DBNull.Value for a null cell
                ' rather than Nothing, and CType from DBNull to String cannot succeed.
                Try 
                    ' The indexer returns the row's default version: the proposed value while an
                    ' edit is open, otherwise the current value. Reading any column of a deleted
                    ' row throws DeletedRowInaccessibleException before the cast runs.
                    Return CType(Me(Me.tabletblRptActivity.SpheraNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    ' The original InvalidCastException is passed as the inner exception, so the
                    ' stack of the failed cast stays available when a caller logs the
                    ' StrongTypingException.
                    Throw New Global.System.Data.StrongTypingException("The value for column SpheraName in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                ' Assigning through the indexer raises the table's ColumnChanging and
                ' ColumnChanged events and moves an Unchanged row to Modified. The table converts
                ' or rejects a value that does not fit the column's data type.
                Me(Me.tabletblRptActivity.SpheraNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Read in the same way as SpheraName. A report row whose CasNumber cell is DBNull throws
        ''' StrongTypingException here, so code that fills report fields from partial data should
        ''' test IsCasNumberNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property CasNumber() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblRptActivity.CasNumberColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column CasNumber in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblRptActivity.CasNumberColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' FromFacility is typed as String on this activity row, while Facility on
        ''' tblPhysInvMasterRow is an Integer. Code that moves a facility value between the two row
        ''' types has to convert it explicitly.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FromFacility() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblRptActivity.FromFacilityColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FromFacility in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                ' Setting a non-null string here makes IsFromFacilityNull return False on the next
                ' call. The cell only goes back to DBNull through SetFromFacilityNull.
                Me(Me.tabletblRptActivity.FromFacilityColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The name column is stored separately from FromFacility, and neither setter touches the
        ''' other. A caller that changes one is responsible for keeping the pair consistent.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FromFacilityName() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblRptActivity.FromFacilityNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FromFacilityName in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblRptActivity.FromFacilityNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same read path as FromFacility. A DBNull cell surfaces as StrongTypingException, and the
        ''' message names this column so the failing field can be told apart in logs.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FromChemArea() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblRptActivity.FromChemAreaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FromChemArea in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblRptActivity.FromChemAreaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Paired with FromChemArea in the same way FromFacilityName is paired with FromFacility.
        ''' Writing one value leaves the other unchanged.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FromChemAreaName() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblRptActivity.FromChemAreaNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FromChemAreaName in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblRptActivity.FromChemAreaNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A Notes cell that was never filled holds DBNull, so reading it without first checking
        ''' IsNotesNull throws instead of returning an empty value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Notes() As String
            Get
                Try 
                    ' Worked case: after SetNotesNull, the indexer yields DBNull.Value, CType
                    ' raises InvalidCastException, and the caller receives StrongTypingException.
                    ' After the assignment Notes = "checked", the same line returns "checked".
                    Return CType(Me(Me.tabletblRptActivity.NotesColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column Notes in table tblRptActivity is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblRptActivity.NotesColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataRow.IsNull with a DataColumn compares the default-version cell against DBNull. It
        ''' returns True for a freshly created row whose RecId column has no default value.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRecIdNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.RecIdColumn)
        End Function
        
        ''' <summary>
        ''' Convert.DBNull is the same object as DBNull.Value. If the column's AllowDBNull is False,
        ''' the table rejects this write with NoNullAllowedException instead of storing the null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRecIdNull()
            Me(Me.tabletblRptActivity.RecIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Checks only for DBNull. A cell holding a valid date returns False whatever that date is.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsObservationTimeNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.ObservationTimeColumn)
        End Function
        
        ''' <summary>
        ''' Clears the observation time to a database null. Like any indexer write, this marks an
        ''' Unchanged row as Modified, so a later adapter update sends the null back.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetObservationTimeNull()
            Me(Me.tabletblRptActivity.ObservationTimeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Each of the two RFID columns has its own null test. A row can carry one tag value while
        ''' the other is DBNull, so callers must test each one separately.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRFIDEPCNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.RFIDEPCColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRFIDEPCNull()
            ' Writes DBNull through the same indexer path as a normal setter, so ColumnChanging
            ' handlers on the table also see this change.
            Me(Me.tabletblRptActivity.RFIDEPCColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsRFIDTIDNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.RFIDTIDColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetRFIDTIDNull()
            Me(Me.tabletblRptActivity.RFIDTIDColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' True when the station name cell holds DBNull. Both the check and the clear go through
        ''' the StationNameColumn object held on the typed table.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsStationNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.StationNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetStationNameNull()
            Me(Me.tabletblRptActivity.StationNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the observation type column. It has no side effects and does not change
        ''' the row state.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsObsTypeNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.ObsTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetObsTypeNull()
            Me(Me.tabletblRptActivity.ObsTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Null test for the tag type column, following the same pattern as the RFID columns above.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsTagTypeNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.TagTypeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetTagTypeNull()
            Me(Me.tabletblRptActivity.TagTypeColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' This tests the Facility column of the activity row. It is separate from the FromFacility
        ''' column tested by IsFromFacilityNull, so a row can have one null and the other filled.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFacilityNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FacilityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFacilityNull()
            Me(Me.tabletblRptActivity.FacilityColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tests the facility name cell only. The Facility cell may be null or filled independently
        ''' of it.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFacilityNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FacilityNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFacilityNameNull()
            Me(Me.tabletblRptActivity.FacilityNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tests the ChemArea cell of the activity row, which is independent of FromChemArea.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsChemAreaNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.ChemAreaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetChemAreaNull()
            Me(Me.tabletblRptActivity.ChemAreaColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tests the ChemArea name cell, keyed by ChemAreaNameColumn.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsChemAreaNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.ChemAreaNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetChemAreaNameNull()
            Me(Me.tabletblRptActivity.ChemAreaNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Tests the SpheraId cell. It is stored independently of the SpheraName cell checked by
        ''' IsSpheraNameNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSpheraIdNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.SpheraIdColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSpheraIdNull()
            Me(Me.tabletblRptActivity.SpheraIdColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the SpheraName getter. When this returns True, reading SpheraName throws
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsSpheraNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.SpheraNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetSpheraNameNull()
            Me(Me.tabletblRptActivity.SpheraNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsCasNumberNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.CasNumberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetCasNumberNull()
            Me(Me.tabletblRptActivity.CasNumberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFromFacilityNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FromFacilityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFromFacilityNull()
            Me(Me.tabletblRptActivity.FromFacilityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFromFacilityNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FromFacilityNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFromFacilityNameNull()
            Me(Me.tabletblRptActivity.FromFacilityNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFromChemAreaNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FromChemAreaColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFromChemAreaNull()
            Me(Me.tabletblRptActivity.FromChemAreaColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFromChemAreaNameNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.FromChemAreaNameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFromChemAreaNameNull()
            Me(Me.tabletblRptActivity.FromChemAreaNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsNotesNull() As Boolean
            Return Me.IsNull(Me.tabletblRptActivity.NotesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetNotesNull()
            Me(Me.tabletblRptActivity.NotesColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class tblPhysInvMasterRow
        Inherits Global.System.Data.DataRow
        
        ''' <summary>
        ''' The DataRowBuilder comes from the table's row-creation path, so rows are made by the
        ''' table (for example through NewRow) and not constructed directly by callers.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            ' The base constructor binds the row to its table. Me.Table has no value before this
            ' call, so the cast on the next line has to come after it.
            MyBase.New(rb)
            ' Caches the owning table as its typed class so every property can reach its column
            ' objects directly. If Table is not a tblPhysInvMasterDataTable, CType throws
            ' InvalidCastException here.
            Me.tabletblPhysInvMaster = CType(Me.Table,tblPhysInvMasterDataTable)
        End Sub
        
        ''' <summary>
        ''' InventoryId has no Try around its cast, so a DBNull in this column comes out as a plain
        ''' InvalidCastException instead of StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property InventoryId() As String
            Get
                ' CType on a stored string returns it unchanged. On DBNull.Value it throws, and no
                ' StrongTypingException wrapping happens in this getter.
                Return CType(Me(Me.tabletblPhysInvMaster.InventoryIdColumn),String)
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.InventoryIdColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Date is a value type, so the getter cannot return Nothing for a database null. A DBNull
        ''' cell throws StrongTypingException, and callers should test IsInventoryDateNull first.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property InventoryDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.InventoryDateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column InventoryDate in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                ' The value is boxed into the cell as a Date. The table compares it against the
                ' column type, and the row becomes Modified.
                Me(Me.tabletblPhysInvMaster.InventoryDateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property InventoriedBy() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.InventoriedByColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column InventoriedBy in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.InventoriedByColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Facility holds an Integer on this master row. A cell storing 7 unboxes to 7, while
        ''' DBNull throws StrongTypingException through the catch below.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Facility() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.FacilityColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column Facility in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                ' Option Strict Off lets a caller pass a narrower or convertible value here, but
                ' the conversion happens at the call site before it reaches the indexer.
                Me(Me.tabletblPhysInvMaster.FacilityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property FacilityName() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.FacilityNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column FacilityName in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.FacilityNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Integer column, read and guarded the same way as Facility. IsChemAreaNull is its
        ''' matching null test.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ChemArea() As Integer
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.ChemAreaColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column ChemArea in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.ChemAreaColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' The name text is stored independently of the ChemArea number. Setting one does not
        ''' update the other.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ChemAreaName() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.ChemAreaNameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column ChemAreaName in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.ChemAreaNameColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as free text, and the getter does no check on the value. Callers that compare
        ''' statuses get back whatever string was written.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PhysInvStatus() As String
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.PhysInvStatusColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column PhysInvStatus in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.PhysInvStatusColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' A DBNull cell throws StrongTypingException, because a Date cannot represent a database
        ''' null.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DateDownLoad() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.DateDownLoadColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column DateDownLoad in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.DateDownLoadColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as DateDownLoad: it reads the default row version and wraps a failed cast
        ''' from DBNull.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DateUpLoad() As Date
            Get
                Try 
                    Return CType(Me(Me.tabletblPhysInvMaster.DateUpLoadColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column DateUpLoad in table tblPhysInvMaster is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tabletblPhysInvMaster.DateUpLoadColumn) = value
            End Set
        End Property
        
        ''' <summary>
        ''' Guard for the InventoryDate getter. When this returns True, that getter throws.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsInventoryDateNull() As Boolean
            Return Me.IsNull(Me.tabletblPhysInvMaster.InventoryDateColumn)
        End Function
        
        ''' <summary>
        ''' After this call, IsInventoryDateNull returns True. If AllowDBNull is False on the
        ''' column, the write fails with NoNullAllowedException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetInventoryDateNull()
            Me(Me.tabletblPhysInvMaster.InventoryDateColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the InventoriedBy getter.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsInventoriedByNull() As Boolean
            Return Me.IsNull(Me.tabletblPhysInvMaster.InventoriedByColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetInventoriedByNull()
            Me(Me.tabletblPhysInvMaster.InventoriedByColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Integer Facility getter. A True result means reading Facility throws
        ''' StrongTypingException.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFacilityNull() As Boolean
            Return Me.IsNull(Me.tabletblPhysInvMaster.FacilityColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFacilityNull()
            Me(Me.tabletblPhysInvMaster.FacilityColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsFacilityNameNull() As Boolean
            Return Me.IsNull(Me.tabletblPhysInvMaster.FacilityNameColumn)
        End Function
        
        ''' <summary>
        ''' Clears the facility name only. The Facility number cell is unaffected.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetFacilityNameNull()
            Me(Me.tabletblPhysInvMaster.FacilityNameColumn) = Global.System.Convert.DBNull
        End Sub
        
        ''' <summary>
        ''' Guard for the Integer ChemArea getter. It reads the cell through the typed table cached
        ''' in the constructor.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsChemAreaNull() As Boolean
            Return Me.IsNull(Me.tabletblPhysInvMaster.ChemAreaColumn)
        End Function
        
    End Class
    
End Class
