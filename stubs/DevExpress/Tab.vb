' Stand-in for DevExpress.XtraTab (XtraTabControl, XtraTabPage), built on the Windows Forms TabControl.
Option Explicit On

Imports DevExpress.Utils

Namespace DevExpress.XtraTab

    Public Class XtraTabControl
        Inherits TabControl
        Implements ISupportInitialize

        Private mShowTabHeader As DefaultBoolean = DefaultBoolean.Default

        Public Property SelectedTabPage As XtraTabPage
            Get
                Return TryCast(SelectedTab, XtraTabPage)
            End Get
            Set(ByVal value As XtraTabPage)
                SelectedTab = value
            End Set
        End Property

        ''' <summary>
        ''' False hides the tab headers: pages are then switched only through SelectedTabPage.
        ''' </summary>
        Public Property ShowTabHeader As DefaultBoolean
            Get
                Return mShowTabHeader
            End Get
            Set(ByVal value As DefaultBoolean)
                mShowTabHeader = value
                ' This stub shrinks the headers to a one-pixel strip instead of hiding them, and
                ' setting Default afterwards does not bring them back.
                If value = DefaultBoolean.False Then
                    Appearance = TabAppearance.FlatButtons
                    ItemSize = New Size(0, 1)
                    SizeMode = TabSizeMode.Fixed
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class XtraTabPage
        Inherits TabPage

        Public Class PageAppearance
            Public ReadOnly Property PageClient As New AppearanceObject
        End Class

        Public ReadOnly Property Appearance As New PageAppearance
    End Class

End Namespace
