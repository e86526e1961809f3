Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Protected Enum RunModes
        Initializing
        Ready
        SearchSphera
        DisplayPanel
        DisplayPanelNewChem
        HidePanel
        SplInstuctShow
        SplInstuctHide
        NewChemAreaShow
        NewChemAreaHide
        RptActivityPnlShow
        RptActivityPnlHide
        NewRecord
        EditRecord
        Error_Database
        Error_SpheraSrch
        LookForTagToWrite
        LookForTagToKill
        LookingForTags
        TagFound
        TagFound_Invalid
        TagNotFound
        TagFound_NoAssetRecd
        WritingTag
        WriteFailed
        KillingTag
        VerifyingTag
        FoundMultipleTags
        TagVerified
        ReVerifyTag
        VerifyTagFailed
    End Enum

    Friend WithEvents tbpChemicals As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents tbpNewChemical As DevExpress.XtraTab.XtraTabPage
    Friend WithEvents btnEdit As DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit
    Friend WithEvents gbNewChemical As GroupBox
    Friend WithEvents btnRmvFrmChmArea As Button
End Class
