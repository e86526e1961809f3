' Stand-in for DevExpress.XtraEditors (TextEdit, repository items, editor buttons), built on Windows Forms.
Option Explicit On

Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors

    ''' <summary>
    ''' A text editor: a Windows Forms TextBox whose Properties.ReadOnly is its ReadOnly.
    ''' </summary>
    Public Class TextEdit
        Inherits TextBox

        Public ReadOnly Property Properties As RepositoryItemTextEdit

        Public Sub New()
            Properties = New RepositoryItemTextEdit With {.Owner = Me}
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>
    ''' Editor settings shared by a standalone editor or a grid column.
    ''' </summary>
    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private mReadOnly As Boolean
        Friend Owner As TextBox

        Public Property Name As String = String.Empty
        Public Property AutoHeight As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject

        Public Property [ReadOnly] As Boolean
            Get
                Return mReadOnly
            End Get
            Set(ByVal value As Boolean)
                mReadOnly = value
                If Owner IsNot Nothing Then Owner.ReadOnly = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem

        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
    End Class

    ''' <summary>
    ''' A button editor used as a grid column's editor: clicking the cell's button raises ButtonClick
    ''' with that row focused.
    ''' </summary>
    Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit

        Public ReadOnly Property Buttons As New List(Of EditorButton)
        Public Property TextEditStyle As TextEditStyles

        Public Event ButtonClick As ButtonPressedEventHandler

        Friend Sub RaiseButtonClick(ByVal sender As Object, ByVal button As EditorButton)
            RaiseEvent ButtonClick(sender, New ButtonPressedEventArgs(button))
        End Sub
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
    End Enum

    Public Enum TextEditStyles
        DisableTextEditor
        HideTextEditor
    End Enum

    Public Class EditorButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class EditorButton
        Public Property Caption As String
        Public Property Enabled As Boolean
        Public Property Visible As Boolean

        ''' <summary>
        ''' The designer's full form: kind, caption, width, enabled, visible, left, image options,
        ''' shortcut, four appearances, tool tip, tag, super tip, tool-tip anchor.
        ''' </summary>
        Public Sub New(ByVal kind As ButtonPredefines, ByVal caption As String, ByVal width As Integer, ByVal enabled As Boolean, ByVal visible As Boolean,
                       ByVal isLeft As Boolean, ByVal imageOptions As EditorButtonImageOptions, ByVal shortcut As KeyShortcut,
                       ByVal appearance As SerializableAppearanceObject, ByVal appearanceHovered As SerializableAppearanceObject,
                       ByVal appearancePressed As SerializableAppearanceObject, ByVal appearanceDisabled As SerializableAppearanceObject,
                       ByVal toolTip As String, ByVal tag As Object, ByVal superTip As Object, ByVal toolTipAnchor As ToolTipAnchor)
            Me.Caption = caption
            Me.Enabled = enabled
            Me.Visible = visible
        End Sub
    End Class

    Public Class ButtonPressedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Button As EditorButton

        Public Sub New(ByVal button As EditorButton)
            Me.Button = button
        End Sub
    End Class

    Public Delegate Sub ButtonPressedEventHandler(ByVal sender As Object, ByVal e As ButtonPressedEventArgs)

End Namespace
