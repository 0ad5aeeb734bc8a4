Imports System.Runtime.InteropServices

Partial Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    Friend WithEvents btnReviewRecord As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LayoutItembtnReviewRecord As DevExpress.XtraLayout.LayoutControlItem
    Friend WithEvents GridLinkedDocuments As DevExpress.XtraGrid.GridControl
    Friend WithEvents ViewLinkedDocuments As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ColumnViewLinkedDocuments0 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments6 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewLinkedDocuments7 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridDistribution As DevExpress.XtraGrid.GridControl
    Friend WithEvents ViewDistribution As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents ColumnViewDistribution0 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewDistribution1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewDistribution2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewDistribution3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnViewDistribution4 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents PanelLinks As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PanelDistribution As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents lookLinkDocument As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents lookDistributionUser As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents btnLinkAdd As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLinkRemove As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnLinkOpen As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnAssignDistribution As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnMarkRead As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents ColumnDocumentCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnDocumentType As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnDocumentDepartment As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnDocumentOwner As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnDocumentApproval As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnWorkingRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnNextReview As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionStatus As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionAuthor As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionReason As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionApprover As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionApprovedAt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionEffectiveAt As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionCreator As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnRevisionHash As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnActivityRevision As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents ColumnActivityCode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents BarButtonPermanentDelete As DevExpress.XtraBars.BarButtonItem

    Private Enum DokumanDurum As Integer
        Taslak = 0
        Yeni = Taslak
        OnayBekliyor = 1
        Yururlukte = 2
        Reddedildi = 3
        Arsivde = 4
    End Enum

    Private Structure KlasorYetkiBilgisi
        Public Okuma As Boolean
        Public Yazma As Boolean
        Public Silme As Boolean
        Public Goruntuleme As Boolean
        Public OnayaGonderme As Boolean
        Public Onaylama As Boolean
        Public Arsivleme As Boolean
        Public YetkiKaydiVar As Boolean
    End Structure
End Class
