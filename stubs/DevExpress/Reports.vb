' Stand-in for DevExpress.XtraReports.UI and DevExpress.XtraPrinting: report bands, labels and expression bindings, rendered to page bitmaps.
Option Explicit On

Imports DevExpress.Data
Imports DevExpress.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraPrinting.Drawing
Imports DevExpress.XtraPrinting.Preview

Namespace DevExpress.XtraPrinting

    Public Enum TextAlignment
        TopLeft
        TopCenter
        TopRight
        MiddleLeft
        MiddleCenter
        MiddleRight
        BottomLeft
        BottomCenter
        BottomRight
    End Enum

    Public Enum PageInfo
        Number
        NumberOfTotal
    End Enum

    Public Structure PaddingInfo
        Public Property Left As Integer
        Public Property Right As Integer
        Public Property Top As Integer
        Public Property Bottom As Integer

        ''' <summary>
        ''' The dpi argument is ignored in this stub, whereas DevExpress keeps it as the padding's
        ''' Dpi; padding here is always read as report units.
        ''' </summary>
        Public Sub New(ByVal left As Integer, ByVal right As Integer, ByVal top As Integer, ByVal bottom As Integer, ByVal dpi As Single)
            Me.Left = left
            Me.Right = right
            Me.Top = top
            Me.Bottom = bottom
        End Sub
    End Structure

End Namespace

Namespace DevExpress.XtraPrinting.Drawing

    Public Class Watermark
        Public Property Id As String = String.Empty
    End Class

End Namespace

Namespace DevExpress.XtraPrinting.Preview

    ''' <summary>
    ''' The preview window: the report's pages one below the other.
    ''' </summary>
    Public Class PrintPreviewFormEx
        Inherits Form

        Public ReadOnly Property Report As DevExpress.XtraReports.UI.XtraReport

        Public Sub New(ByVal report As DevExpress.XtraReports.UI.XtraReport)
            Me.Report = report
            Text = "Print Preview"
            Size = New Size(1000, 800)
            StartPosition = FormStartPosition.CenterScreen
            ' This stub shows only the page images, with none of the toolbar, zoom or print
            ' commands of the DevExpress preview form.
            Dim pnl As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .AutoScroll = True, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .BackColor = Color.Gray}
            For Each p In report.Pages
                pnl.Controls.Add(New PictureBox With {.Image = p.Image, .SizeMode = PictureBoxSizeMode.AutoSize, .Margin = New Padding(10)})
            Next
            Controls.Add(pnl)
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraReports.UI

#Region " Controls and bands "

    Public Enum XRColumnSortOrder
        None
        Ascending
        Descending
    End Enum

    Public Class ExpressionBinding
        Public Property PropertyName As String
        Public Property Expression As String

        ''' <summary>
        ''' This stub does not store the event name, unlike DevExpress, which keeps it as EventName;
        ''' ControlText evaluates a Text binding whichever event it names.
        ''' </summary>
        Public Sub New(ByVal eventName As String, ByVal propertyName As String, ByVal expression As String)
            Me.PropertyName = propertyName
            Me.Expression = expression
        End Sub
    End Class

    Public Class StylePriority
        Public Property UseFont As Boolean = True
        Public Property UseTextAlignment As Boolean = True
    End Class

    ''' <summary>
    ''' A report control placed in its band at LocationFloat with SizeF (hundredths of an inch).
    ''' </summary>
    Public Class XRControl
        Inherits Component

        Public Property Name As String = String.Empty
        Public Overridable Property Text As String = String.Empty
        Public Property TextFormatString As String = String.Empty
        Public Property LocationFloat As PointFloat
        Public Property SizeF As SizeF
        Public Property Padding As PaddingInfo
        Public Property Font As DXFont
        Public Property TextAlignment As TextAlignment = TextAlignment.TopLeft
        Public Property Multiline As Boolean
        Public ReadOnly Property StylePriority As New StylePriority
        Public ReadOnly Property ExpressionBindings As New List(Of ExpressionBinding)
        Public ReadOnly Property Controls As New List(Of XRControl)
    End Class

    Public Class XRFieldEmbeddableControl
        Inherits XRControl
    End Class

    Public Class XRLabel
        Inherits XRFieldEmbeddableControl
    End Class

    ''' <summary>
    ''' Page number; TextFormatString gets {0} the page and {1} the page count.
    ''' </summary>
    Public Class XRPageInfo
        Inherits XRControl

        Public Property PageInfo As PageInfo = PageInfo.NumberOfTotal
    End Class

    Public Class XRLine
        Inherits XRControl
    End Class

    Public Class XRWatermark
        Inherits Watermark
    End Class

    Public MustInherit Class Band
        Inherits XRControl

        Public Property HeightF As Single
    End Class

    Public Class TopMarginBand
        Inherits Band
    End Class

    Public Class BottomMarginBand
        Inherits Band
    End Class

    Public Class PageHeaderBand
        Inherits Band
    End Class

    Public Class DetailBand
        Inherits Band
    End Class

    Public Class GroupField
        Public Property FieldName As String
        Public Property SortOrder As XRColumnSortOrder

        Public Sub New(ByVal fieldName As String, ByVal sortOrder As XRColumnSortOrder)
            Me.FieldName = fieldName
            Me.SortOrder = sortOrder
        End Sub
    End Class

    ''' <summary>
    ''' Printed before each group of rows with equal GroupFields; RepeatEveryPage repeats it after a page break.
    ''' </summary>
    Public Class GroupHeaderBand
        Inherits Band

        Public ReadOnly Property GroupFields As New List(Of GroupField)
        Public Property RepeatEveryPage As Boolean
    End Class

    Public Class GroupFooterBand
        Inherits Band
    End Class

#End Region

#Region " Report "

    ''' <summary>
    ''' One rendered page: its image (1 pixel per report unit) and the texts drawn on it, in order.
    ''' </summary>
    Public Class Page
        Public Property Image As Bitmap
        Public ReadOnly Property Texts As New List(Of String)
    End Class

    ''' <summary>
    ''' A banded report over DataSource/DataMember. CreateDocument lays the bands out on pages: top
    ''' margin, page header, group headers, one Detail per row, group footers, bottom margin. A label's
    ''' Text binding is evaluated on the row being printed (see ReportExpression).
    ''' </summary>
    Public Class XtraReport
        Inherits Component
        Implements ISupportInitialize

        Public ReadOnly Property Bands As New List(Of Band)
        Public ReadOnly Property ComponentStorage As New List(Of IComponent)
        ''' <summary>
        ''' This stub keeps watermarks but never draws them on the rendered pages, whereas
        ''' DevExpress prints them on the report's pages.
        ''' </summary>
        Public ReadOnly Property Watermarks As New List(Of Watermark)
        Public Property DataSource As Object
        Public Property DataMember As String = String.Empty
        Public Property Font As New DXFont("Arial", 9.75!)
        Public Property Landscape As Boolean
        Public Property Margins As New DXMargins(100, 100, 100, 100)
        Public Property PageWidth As Integer = 850
        Public Property PageHeight As Integer = 1100
        Public Property Version As String = String.Empty

        ''' <summary>
        ''' The pages of the last CreateDocument (stand-in: what the preview shows).
        ''' </summary>
        Public ReadOnly Property Pages As New List(Of Page)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region " Layout "

        Private Class DrawItem
            Public Control As XRControl
            Public Bounds As RectangleF
            Public Text As String
        End Class

        Private mLayout As List(Of List(Of DrawItem))
        Private mY As Single
        Private mBodyTop As Single

        Private ReadOnly Property PageSize As Size
            Get
                Dim w As Integer = PageWidth, h As Integer = PageHeight
                If Landscape AndAlso w < h Then Return New Size(h, w)
                Return New Size(w, h)
            End Get
        End Property

        Private Function BandOf(Of T As Band)() As T
            Return Bands.OfType(Of T)().FirstOrDefault()
        End Function

        ''' <summary>
        ''' The rows to print: the resolved list (sorted by the group fields), or one empty pass when
        ''' DataSource/DataMember name no list.
        ''' </summary>
        Private Function GetRows(ByVal groups As List(Of GroupHeaderBand)) As List(Of Object)
            Dim list As Object = DataBinding.Resolve(DataSource, DataMember)
            If list Is Nothing Then Return New List(Of Object) From {Nothing}
            Dim dv As DataView = TryCast(list, DataView)
            If dv IsNot Nothing Then
                ' This stub sorts by the group fields only when the list resolves to a DataView;
                ' any other list prints in its own order, while DevExpress sorts grouped data
                ' whatever the source.
                dv.Sort = String.Join(", ", groups.SelectMany(Function(g) g.GroupFields) _
                    .Where(Function(f) f.SortOrder <> XRColumnSortOrder.None AndAlso dv.Table.Columns.Contains(f.FieldName)) _
                    .Select(Function(f) "[" & f.FieldName & "]" & If(f.SortOrder = XRColumnSortOrder.Descending, " DESC", " ASC")))
            End If
            Return CType(list, IList).Cast(Of Object)().ToList()
        End Function

        Private Function GroupKey(ByVal band As GroupHeaderBand, ByVal row As Object) As String
            Return String.Join(ChrW(1), band.GroupFields.Select(Function(f) Convert.ToString(DataBinding.FieldValue(row, f.FieldName))))
        End Function

        ''' <summary>
        ''' Lays out every band on pages and renders them into Pages.
        ''' </summary>
        Public Sub CreateDocument()
            Dim groups As List(Of GroupHeaderBand) = Bands.OfType(Of GroupHeaderBand)().ToList()
            Dim footers As List(Of GroupFooterBand) = Bands.OfType(Of GroupFooterBand)().ToList()
            Dim detail As DetailBand = BandOf(Of DetailBand)()
            Dim rows As List(Of Object) = GetRows(groups)
            mLayout = New List(Of List(Of DrawItem))
            Dim openRow As Object = Nothing
            Dim keys As String() = Nothing
            NewPage(rows.FirstOrDefault(), groups, 0)
            For Each row In rows
                Dim level As Integer = 0
                If keys IsNot Nothing Then
                    While level < groups.Count AndAlso GroupKey(groups(level), row) = keys(level)
                        level += 1
                    End While
                    For i As Integer = groups.Count - 1 To level Step -1
                        ' This stub pairs each footer with a group header by its position among
                        ' the Bands, not by each band's Level as DevExpress does.
                        If i < footers.Count Then PlaceBand(footers(i), openRow, groups, groups.Count)
                    Next
                End If
                keys = groups.Select(Function(g) GroupKey(g, row)).ToArray()
                For i As Integer = level To groups.Count - 1
                    PlaceBand(groups(i), row, groups, i)
                Next
                If detail IsNot Nothing Then PlaceBand(detail, row, groups, groups.Count)
                openRow = row
            Next
            If keys IsNot Nothing Then
                For i As Integer = groups.Count - 1 To 0 Step -1
                    If i < footers.Count Then PlaceBand(footers(i), openRow, groups, groups.Count)
                Next
            End If
            Render()
        End Sub

        ''' <summary>
        ''' Starts a page: top margin, page header and the repeated group headers above level.
        ''' </summary>
        Private Sub NewPage(ByVal row As Object, ByVal groups As List(Of GroupHeaderBand), ByVal level As Integer)
            mLayout.Add(New List(Of DrawItem))
            Dim top As TopMarginBand = BandOf(Of TopMarginBand)()
            If top IsNot Nothing Then AddBand(top, row, 0)
            mY = Margins.Top
            Dim header As PageHeaderBand = BandOf(Of PageHeaderBand)()
            If header IsNot Nothing Then
                AddBand(header, row, mY)
                mY += header.HeightF
            End If
            If row IsNot Nothing Then
                For i As Integer = 0 To Math.Min(level, groups.Count) - 1
                    If groups(i).RepeatEveryPage Then
                        AddBand(groups(i), row, mY)
                        mY += groups(i).HeightF
                    End If
                Next
            End If
            mBodyTop = mY
            Dim bottom As BottomMarginBand = BandOf(Of BottomMarginBand)()
            If bottom IsNot Nothing Then AddBand(bottom, row, PageSize.Height - Margins.Bottom)
        End Sub

        ''' <summary>
        ''' Places a band below the last one, breaking the page first when it does not fit.
        ''' </summary>
        Private Sub PlaceBand(ByVal band As Band, ByVal row As Object, ByVal groups As List(Of GroupHeaderBand), ByVal level As Integer)
            Dim limit As Single = PageSize.Height - Margins.Bottom
            If mY + band.HeightF > limit AndAlso mY > mBodyTop Then
                NewPage(row, groups, level)
            End If
            AddBand(band, row, mY)
            mY += band.HeightF
        End Sub

        Private Sub AddBand(ByVal band As Band, ByVal row As Object, ByVal y As Single)
            For Each c In band.Controls
                Dim item As New DrawItem With {.Control = c, .Bounds = New RectangleF(Margins.Left + c.LocationFloat.X, y + c.LocationFloat.Y, c.SizeF.Width, c.SizeF.Height)}
                If Not TypeOf c Is XRPageInfo AndAlso Not TypeOf c Is XRLine Then item.Text = ControlText(c, row)
                mLayout.Last().Add(item)
            Next
        End Sub

        ''' <summary>
        ''' A control's text on a row: its Text binding evaluated and formatted with
        ''' TextFormatString, else its Text.
        ''' </summary>
        Private Function ControlText(ByVal c As XRControl, ByVal row As Object) As String
            ' This stub evaluates only a binding for Text; DevExpress also applies expressions
            ' bound to other properties of a control.
            Dim b As ExpressionBinding = c.ExpressionBindings.FirstOrDefault(Function(x) String.Equals(x.PropertyName, "Text", StringComparison.OrdinalIgnoreCase) AndAlso Not String.IsNullOrWhiteSpace(x.Expression))
            If b Is Nothing Then Return c.Text
            Dim value As Object = New ReportExpression(b.Expression, c).Evaluate(row)
            If value Is Nothing OrElse IsDBNull(value) Then Return String.Empty
            If String.IsNullOrEmpty(c.TextFormatString) Then Return Convert.ToString(value)
            Return String.Format(c.TextFormatString, value)
        End Function

#End Region

#Region " Rendering "

        Private Sub Render()
            For Each p In Pages
                p.Image.Dispose()
            Next
            Pages.Clear()
            Dim size As Size = PageSize
            For n As Integer = 0 To mLayout.Count - 1
                Dim page As New Page With {.Image = New Bitmap(size.Width, size.Height)}
                Using g As Graphics = Graphics.FromImage(page.Image)
                    g.PageUnit = GraphicsUnit.Pixel
                    g.Clear(Color.White)
                    g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
                    For Each item In mLayout(n)
                        If TypeOf item.Control Is XRLine Then
                            Dim midY As Single = item.Bounds.Top + item.Bounds.Height / 2
                            g.DrawLine(Pens.Black, item.Bounds.Left, midY, item.Bounds.Right, midY)
                            Continue For
                        End If
                        Dim text As String = item.Text
                        If TypeOf item.Control Is XRPageInfo Then
                            Dim fmt As String = If(String.IsNullOrEmpty(item.Control.TextFormatString), If(CType(item.Control, XRPageInfo).PageInfo = PageInfo.Number, "{0}", "{0} / {1}"), item.Control.TextFormatString)
                            text = String.Format(fmt, n + 1, mLayout.Count)
                        End If
                        If String.IsNullOrEmpty(text) Then Continue For
                        page.Texts.Add(text)
                        DrawText(g, item, text)
                    Next
                End Using
                Pages.Add(page)
            Next
        End Sub

        Private Sub DrawText(ByVal g As Graphics, ByVal item As DrawItem, ByVal text As String)
            Dim c As XRControl = item.Control
            Dim r As New RectangleF(item.Bounds.Left + c.Padding.Left, item.Bounds.Top + c.Padding.Top,
                                    item.Bounds.Width - c.Padding.Left - c.Padding.Right, item.Bounds.Height - c.Padding.Top - c.Padding.Bottom)
            Dim align As Integer = CInt(c.TextAlignment)
            Using f As Font = If(c.Font, Font).ToFont(), sf As New StringFormat
                sf.Alignment = CType(align Mod 3, StringAlignment)
                sf.LineAlignment = CType(align \ 3, StringAlignment)
                ' Report units are hundredths of an inch and a page pixel is one unit: points scale by 100/72.
                Using scaled As New Font(f.FontFamily, f.SizeInPoints * 100.0! / 72.0!, f.Style, GraphicsUnit.Pixel)
                    ' Words wrap and the label grows downwards to show its whole text.
                    r.Height = Math.Max(r.Height, g.MeasureString(text, scaled, CInt(r.Width), sf).Height)
                    g.DrawString(text, scaled, Brushes.Black, r, sf)
                End Using
            End Using
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Shows a report's pages in a preview window.
    ''' </summary>
    Public Class ReportPrintTool
        Implements IDisposable

        Public ReadOnly Property Report As XtraReport
        Private mPreviewForm As PrintPreviewFormEx

        Public Sub New(ByVal report As XtraReport, ByVal createDocument As Boolean)
            Me.Report = report
            If createDocument Then report.CreateDocument()
        End Sub

        ''' <summary>
        ''' Renders the report (when not yet rendered) and shows its pages in a modal window.
        ''' </summary>
        Public Sub ShowPreviewDialog()
            If Report.Pages.Count = 0 Then Report.CreateDocument()
            mPreviewForm = New PrintPreviewFormEx(Report)
            mPreviewForm.ShowDialog()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If mPreviewForm IsNot Nothing Then mPreviewForm.Dispose()
        End Sub
    End Class

#End Region

End Namespace
