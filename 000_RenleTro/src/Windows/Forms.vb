Namespace Global.RenleTro.Windows.Forms

    ''' <summary>
    ''' A message box in a large font for the touch screen, with the same arguments and result as
    ''' MessageBox.Show.
    ''' </summary>
    Public Class BigMessageBox
        Inherits Form

        Private mResult As DialogResult = DialogResult.None

#Region " Shared "

        Public Shared Function Show(ByVal text As String, Optional ByVal caption As String = "", Optional ByVal buttons As MessageBoxButtons = MessageBoxButtons.OK, Optional ByVal icon As MessageBoxIcon = MessageBoxIcon.None, Optional ByVal defaultButton As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1, Optional ByVal options As MessageBoxOptions = 0) As DialogResult
            Using box As New BigMessageBox(text, caption, buttons, defaultButton)
                Return box.ShowDialog()
            End Using
        End Function

#End Region

#Region " Constructor "

        Private Sub New(ByVal text As String, ByVal caption As String, ByVal buttons As MessageBoxButtons, ByVal defaultButton As MessageBoxDefaultButton)
            Me.Text = caption
            Me.Font = New Font("Microsoft Sans Serif", 14.25!)
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.StartPosition = FormStartPosition.CenterScreen
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.ClientSize = New Size(600, 240)

            Dim pnlButtons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 64, .FlowDirection = FlowDirection.RightToLeft}
            Dim lblText As New Label With {.Dock = DockStyle.Fill, .Text = text, .TextAlign = ContentAlignment.MiddleCenter}
            Controls.Add(lblText)
            Controls.Add(pnlButtons)

            Dim results() As DialogResult
            Select Case buttons
                Case MessageBoxButtons.OKCancel : results = {DialogResult.OK, DialogResult.Cancel}
                Case MessageBoxButtons.YesNo : results = {DialogResult.Yes, DialogResult.No}
                Case MessageBoxButtons.YesNoCancel : results = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
                Case MessageBoxButtons.RetryCancel : results = {DialogResult.Retry, DialogResult.Cancel}
                Case MessageBoxButtons.AbortRetryIgnore : results = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
                Case Else : results = {DialogResult.OK}
            End Select

            ' The flow runs right to left, so the buttons are added last first to read left to right.
            For i As Integer = results.Length - 1 To 0 Step -1
                Dim btn As New Button With {.Text = results(i).ToString, .DialogResult = results(i), .Size = New Size(140, 48)}
                pnlButtons.Controls.Add(btn)
                If i = CInt(defaultButton) \ &H100 OrElse (i = results.Length - 1 AndAlso CInt(defaultButton) \ &H100 >= results.Length) Then Me.AcceptButton = btn
                If results(i) = DialogResult.Cancel OrElse results.Length = 1 Then Me.CancelButton = btn
            Next
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Keeps the required-field rules of a form: AddNotBlank fills a control with its value and marks
    ''' it required; IsControlValid checks it and, when it is blank, moves the focus to it.
    ''' </summary>
    Public Class FormValidator

        Private ReadOnly mNotBlank As New List(Of Control)

        Public Event MovingFocusToControl(ByVal Ctrl As Control)

        Public Sub AddNotBlank(ByVal ctrl As Control, ByVal value As String)
            ctrl.Text = value
            If Not mNotBlank.Contains(ctrl) Then mNotBlank.Add(ctrl)
        End Sub

        Public Function IsControlValid(ByVal ctrl As Control) As Boolean
            If mNotBlank.Contains(ctrl) AndAlso String.IsNullOrWhiteSpace(ctrl.Text) Then
                RaiseEvent MovingFocusToControl(ctrl)
                ctrl.Focus()
                Return False
            End If
            Return True
        End Function

    End Class

End Namespace

Namespace Global.RenleTro

    ''' <summary>
    ''' The on-screen keyboard button of the touch-screen forms; it keeps the place PositionKeyboard gives
    ''' for the keyboard.
    ''' </summary>
    Public Class OnScreenKeyboardButton
        Inherits UserControl

        Private mKeyboardLocation As Point

        Public Sub PositionKeyboard(ByVal left As Integer, ByVal top As Integer)
            mKeyboardLocation = New Point(left, top)
        End Sub

    End Class

End Namespace
