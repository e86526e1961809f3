''' <summary>
''' Asks for a password (masked). OK closes with DialogResult.OK and Password holds the entry;
''' Cancel closes with DialogResult.Cancel.
''' </summary>
Public Class frmEnterPassword

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The text entered, as typed.
    ''' </summary>
    Public ReadOnly Property Password As String
        Get
            Return txtPassword.Text
        End Get
    End Property

    Private Sub frmEnterPassword_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        txtPassword.Focus()
    End Sub

End Class
