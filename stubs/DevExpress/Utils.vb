' Stand-in for DevExpress.Utils, DevExpress.Drawing and DevExpress.Data: the value types and enums part 001's designers assign.
Option Explicit On

Namespace DevExpress.Utils

    Public Enum DefaultBoolean
        [False]
        [Default]
    End Enum

    Public Enum HorzAlignment
        Near
    End Enum

    Public Enum FormatType
        Numeric
        DateTime
    End Enum

    Public Enum ToolTipAnchor
        [Default]
    End Enum

    ''' <summary>
    ''' A point in report units (hundredths of an inch).
    ''' </summary>
    Public Structure PointFloat
        Public Property X As Single
        Public Property Y As Single

        Public Sub New(ByVal x As Single, ByVal y As Single)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    Public Class KeyShortcut
        Public ReadOnly Property Key As Keys

        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
    End Class

    ''' <summary>
    ''' Display format of a column or editor (kept, not applied).
    ''' </summary>
    Public Class FormatInfo
        Public Property FormatType As FormatType
        Public Property FormatString As String = String.Empty
    End Class

#Region " Appearance (looks only: kept, not applied) "

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseFont As Boolean
        Public Property UseTextOptions As Boolean
    End Class

    Public Class TextOptions
        Public Property HAlignment As HorzAlignment
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public ReadOnly Property Options As New AppearanceOptions
        Public ReadOnly Property TextOptions As New TextOptions
    End Class

    Public Class SerializableAppearanceObject
        Inherits AppearanceObject
    End Class

#End Region

End Namespace

Namespace DevExpress.Drawing

    ''' <summary>
    ''' A report font: family and size in points.
    ''' </summary>
    Public Class DXFont
        Public ReadOnly Property Name As String
        Public ReadOnly Property Size As Single

        Public Sub New(ByVal name As String, ByVal size As Single)
            Me.Name = name
            Me.Size = size
        End Sub

        Friend Function ToFont() As Font
            Return New Font(Name, Size, FontStyle.Regular, GraphicsUnit.Point)
        End Function
    End Class

    ''' <summary>
    ''' Page margins in report units, in DevExpress's order: left, right, top, bottom.
    ''' </summary>
    Public Class DXMargins
        Public Property Left As Single
        Public Property Right As Single
        Public Property Top As Single
        Public Property Bottom As Single

        Public Sub New(ByVal left As Single, ByVal right As Single, ByVal top As Single, ByVal bottom As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
    End Class

End Namespace

Namespace DevExpress.Data

    Public Enum SummaryItemType
        Sum
        Min
        Max
        Count
        Average
    End Enum

    Public Enum ColumnSortOrder
        None
        Descending
    End Enum

    ''' <summary>
    ''' Resolves a DataSource/DataMember pair the way the grid and the report bind it: a DataSet and
    ''' a table name (the first table when the member is empty), a DataTable (member empty or its own
    ''' name), a DataView, a BindingSource, or any list. Nothing when the member names nothing.
    ''' </summary>
    Friend Module DataBinding

        Friend Function Resolve(ByVal source As Object, ByVal member As String) As Object
            member = If(member, String.Empty)
            Dim bs As BindingSource = TryCast(source, BindingSource)
            If bs IsNot Nothing Then
                If member.Length = 0 Then member = If(bs.DataMember, String.Empty)
                source = bs.DataSource
            End If
            If source Is Nothing Then Return Nothing
            Dim ds As DataSet = TryCast(source, DataSet)
            If ds IsNot Nothing Then
                If member.Length = 0 Then Return If(ds.Tables.Count > 0, New DataView(ds.Tables(0)), Nothing)
                Return If(ds.Tables.Contains(member), New DataView(ds.Tables(member)), Nothing)
            End If
            Dim dv As DataView = TryCast(source, DataView)
            If dv IsNot Nothing Then source = dv.Table
            Dim dt As DataTable = TryCast(source, DataTable)
            If dt IsNot Nothing Then
                Return If(member.Length = 0 OrElse String.Equals(member, dt.TableName, StringComparison.OrdinalIgnoreCase), New DataView(dt), Nothing)
            End If
            If member.Length > 0 Then Return Nothing
            Dim ls As IListSource = TryCast(source, IListSource)
            If ls IsNot Nothing Then Return ls.GetList()
            Return TryCast(source, IList)
        End Function

        ''' <summary>
        ''' A field of a row (DataRowView, DataRow or object property); Nothing when it has none.
        ''' </summary>
        Friend Function FieldValue(ByVal row As Object, ByVal field As String) As Object
            If row Is Nothing OrElse String.IsNullOrEmpty(field) Then Return Nothing
            Dim drv As DataRowView = TryCast(row, DataRowView)
            If drv IsNot Nothing Then row = drv.Row
            Dim dr As DataRow = TryCast(row, DataRow)
            If dr IsNot Nothing Then
                If dr.Table.Columns.Contains(field) Then Return dr(field)
                Dim dot As Integer = field.LastIndexOf("."c)
                If dot >= 0 AndAlso dr.Table.Columns.Contains(field.Substring(dot + 1)) Then Return dr(field.Substring(dot + 1))
                Return Nothing
            End If
            Dim prop As PropertyDescriptor = TypeDescriptor.GetProperties(row).Find(field, True)
            Return If(prop Is Nothing, Nothing, prop.GetValue(row))
        End Function

    End Module

End Namespace
