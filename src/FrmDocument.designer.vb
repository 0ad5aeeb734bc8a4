Partial Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmDocument))
        Dim CustomHeaderButtonImageOptions1 As DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions = New DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim CustomHeaderButtonImageOptions2 As DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions = New DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim CustomHeaderButtonImageOptions3 As DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions = New DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim CustomHeaderButtonImageOptions4 As DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions = New DevExpress.XtraBars.Docking.CustomHeaderButtonImageOptions()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.BarSubItemDocumentView = New DevExpress.XtraBars.BarSubItem()
        Me.BarViewPublished = New DevExpress.XtraBars.BarButtonItem()
        Me.BarViewWorking = New DevExpress.XtraBars.BarButtonItem()
        Me.BarViewArchived = New DevExpress.XtraBars.BarButtonItem()
        Me.BarViewReview = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonRestoreDocument = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonPermanentDelete = New DevExpress.XtraBars.BarButtonItem()
        Me.TabDocumentIdentity = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LayoutIdentity = New DevExpress.XtraLayout.LayoutControl()
        Me.txtDocumentCode = New DevExpress.XtraEditors.TextEdit()
        Me.txtDocumentType = New DevExpress.XtraEditors.TextEdit()
        Me.txtDocumentDepartment = New DevExpress.XtraEditors.TextEdit()
        Me.lookDocumentOwner = New DevExpress.XtraEditors.LookUpEdit()
        Me.spinReviewDays = New DevExpress.XtraEditors.SpinEdit()
        Me.btnSaveIdentity = New DevExpress.XtraEditors.SimpleButton()
        Me.RootLayoutIdentity = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutItemtxtDocumentCode = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemtxtDocumentType = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemtxtDocumentDepartment = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemlookDocumentOwner = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemspinReviewDays = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItembtnSaveIdentity = New DevExpress.XtraLayout.LayoutControlItem()
        Me.TabDocumentDistribution = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.GridDistribution = New DevExpress.XtraGrid.GridControl()
        Me.ViewDistribution = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColumnViewDistribution0 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewDistribution1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewDistribution2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewDistribution3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewDistribution4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelDistribution = New System.Windows.Forms.FlowLayoutPanel()
        Me.lookDistributionUser = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnAssignDistribution = New DevExpress.XtraEditors.SimpleButton()
        Me.btnMarkRead = New DevExpress.XtraEditors.SimpleButton()
        Me.TabDocumentReview = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LayoutReview = New DevExpress.XtraLayout.LayoutControl()
        Me.txtLastReview = New DevExpress.XtraEditors.TextEdit()
        Me.txtNextReview = New DevExpress.XtraEditors.TextEdit()
        Me.txtReviewBy = New DevExpress.XtraEditors.TextEdit()
        Me.memoReviewOutcome = New DevExpress.XtraEditors.MemoEdit()
        Me.btnReviewRecord = New DevExpress.XtraEditors.SimpleButton()
        Me.RootLayoutReview = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutItemtxtLastReview = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemtxtNextReview = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemtxtReviewBy = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItemmemoReviewOutcome = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutItembtnReviewRecord = New DevExpress.XtraLayout.LayoutControlItem()
        Me.GridLinkedDocuments = New DevExpress.XtraGrid.GridControl()
        Me.ViewLinkedDocuments = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.ColumnViewLinkedDocuments0 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnViewLinkedDocuments7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.PanelLinks = New System.Windows.Forms.FlowLayoutPanel()
        Me.lookLinkDocument = New DevExpress.XtraEditors.LookUpEdit()
        Me.btnLinkAdd = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLinkRemove = New DevExpress.XtraEditors.SimpleButton()
        Me.btnLinkOpen = New DevExpress.XtraEditors.SimpleButton()
        Me.ColumnDocumentCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnDocumentType = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnDocumentDepartment = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnDocumentOwner = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnDocumentApproval = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnWorkingRevision = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnNextReview = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionStatus = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionAuthor = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionReason = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionApprover = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionApprovedAt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionEffectiveAt = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionCreator = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnRevisionHash = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.DockManager1 = New DevExpress.XtraBars.Docking.DockManager(Me.components)
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.lblPath = New DevExpress.XtraBars.BarHeaderItem()
        Me.lblFolderID = New DevExpress.XtraBars.BarHeaderItem()
        Me.Bar2 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem13 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonRevizyonaAl = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem12 = New DevExpress.XtraBars.BarButtonItem()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarCheckItem1 = New DevExpress.XtraBars.BarCheckItem()
        Me.BarSubItem1 = New DevExpress.XtraBars.BarSubItem()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem7 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem8 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem9 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem10 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem11 = New DevExpress.XtraBars.BarButtonItem()
        Me.DockPanel1 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel1_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn5 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn6 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn7 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn8 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn9 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn10 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn11 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn12 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn13 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.ExplorerSearchPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.txtExplorerSearch = New DevExpress.XtraEditors.TextEdit()
        Me.cboExplorerType = New DevExpress.XtraEditors.ComboBoxEdit()
        Me.btnExplorerSearch = New DevExpress.XtraEditors.SimpleButton()
        Me.lblExplorerResults = New DevExpress.XtraEditors.LabelControl()
        Me.DockPanel4 = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel4_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.TabPane1 = New DevExpress.XtraBars.Navigation.TabPane()
        Me.TabNavigationPage1 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.txtDocID = New DevExpress.XtraEditors.TextEdit()
        Me.txtDocName = New DevExpress.XtraEditors.TextEdit()
        Me.txtDocDesc = New DevExpress.XtraEditors.MemoEdit()
        Me.txtRevizyonNotu = New DevExpress.XtraEditors.MemoEdit()
        Me.txtOA2 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA3 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA4 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA5 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA6 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA10 = New DevExpress.XtraEditors.TextEdit()
        Me.txtRevNo = New DevExpress.XtraEditors.TextEdit()
        Me.txtRevTar = New DevExpress.XtraEditors.DateEdit()
        Me.txtOA1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtDocBagId = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutGroupDocument = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlRevizyonNotu = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutGroupCustom = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.lblOA1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.lblOA10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TabNavigationPage3 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.GridControl3 = New DevExpress.XtraGrid.GridControl()
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn11 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn41 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn12 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn14 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn25 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn26 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn27 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn28 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn29 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn30 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn31 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn32 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn33 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn34 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn35 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn36 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn37 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemImageEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.TabNavigationPage5 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.GridControl2 = New DevExpress.XtraGrid.GridControl()
        Me.GridView2 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.ColumnActivityRevision = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnActivityCode = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secAktTipi = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.PanelControl1 = New DevExpress.XtraEditors.PanelControl()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SeparatorControl2 = New DevExpress.XtraEditors.SeparatorControl()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.DockPanelDosyaGezgini = New DevExpress.XtraBars.Docking.DockPanel()
        Me.DockPanel2_Container = New DevExpress.XtraBars.Docking.ControlContainer()
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn38 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn39 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn40 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn15 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn16 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn17 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn18 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn19 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn20 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn21 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn22 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn23 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn24 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.colDesc = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn10 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemPictureEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemPictureEdit()
        Me.RepositoryItemImageEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemImageEdit()
        Me.TabNavigationPagePreview = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.UserObredexPreview2 = New userTfonPreview()
        Me.TabNavigationPage2 = New DevExpress.XtraBars.Navigation.TabNavigationPage()
        Me.LabelControl1 = New DevExpress.XtraEditors.LabelControl()
        Me.PopupMenu1 = New DevExpress.XtraBars.PopupMenu(Me.components)
        Me.TabDocumentIdentity.SuspendLayout()
        CType(Me.LayoutIdentity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutIdentity.SuspendLayout()
        CType(Me.txtDocumentCode.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocumentDepartment.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lookDocumentOwner.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.spinReviewDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RootLayoutIdentity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtDocumentCode, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtDocumentType, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtDocumentDepartment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemlookDocumentOwner, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemspinReviewDays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItembtnSaveIdentity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDocumentDistribution.SuspendLayout()
        CType(Me.GridDistribution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewDistribution, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDistribution.SuspendLayout()
        CType(Me.lookDistributionUser.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabDocumentReview.SuspendLayout()
        CType(Me.LayoutReview, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutReview.SuspendLayout()
        CType(Me.txtLastReview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtNextReview.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtReviewBy.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.memoReviewOutcome.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RootLayoutReview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtLastReview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtNextReview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemtxtReviewBy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItemmemoReviewOutcome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutItembtnReviewRecord, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridLinkedDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ViewLinkedDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelLinks.SuspendLayout()
        CType(Me.lookLinkDocument.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel1.SuspendLayout()
        Me.DockPanel1_Container.SuspendLayout()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExplorerSearchPanel.SuspendLayout()
        CType(Me.txtExplorerSearch.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboExplorerType.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanel4.SuspendLayout()
        Me.DockPanel4_Container.SuspendLayout()
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPane1.SuspendLayout()
        Me.TabNavigationPage1.SuspendLayout()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.txtDocID.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocDesc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRevizyonNotu.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRevNo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRevTar.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRevTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDocBagId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroupDocument, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlRevizyonNotu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutGroupCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblOA10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage3.SuspendLayout()
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage5.SuspendLayout()
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secAktTipi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelControl1.SuspendLayout()
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockPanelDosyaGezgini.SuspendLayout()
        Me.DockPanel2_Container.SuspendLayout()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabNavigationPage2.SuspendLayout()
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BarSubItemDocumentView
        '
        Me.BarSubItemDocumentView.Caption = "Yürürlükteki Dokümanlar"
        Me.BarSubItemDocumentView.Id = 24
        Me.BarSubItemDocumentView.ImageOptions.Image = CType(resources.GetObject("BarSubItemDocumentView.ImageOptions.Image"), System.Drawing.Image)
        Me.BarSubItemDocumentView.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarViewPublished), New DevExpress.XtraBars.LinkPersistInfo(Me.BarViewWorking), New DevExpress.XtraBars.LinkPersistInfo(Me.BarViewArchived), New DevExpress.XtraBars.LinkPersistInfo(Me.BarViewReview)})
        Me.BarSubItemDocumentView.Name = "BarSubItemDocumentView"
        '
        'BarViewPublished
        '
        Me.BarViewPublished.Caption = "Yürürlükteki Dokümanlar"
        Me.BarViewPublished.Id = 25
        Me.BarViewPublished.ImageOptions.Image = CType(resources.GetObject("BarViewPublished.ImageOptions.Image"), System.Drawing.Image)
        Me.BarViewPublished.Name = "BarViewPublished"
        Me.BarViewPublished.Tag = 0
        '
        'BarViewWorking
        '
        Me.BarViewWorking.Caption = "Çalışma Sürümleri"
        Me.BarViewWorking.Id = 26
        Me.BarViewWorking.ImageOptions.Image = CType(resources.GetObject("BarViewWorking.ImageOptions.Image"), System.Drawing.Image)
        Me.BarViewWorking.Name = "BarViewWorking"
        Me.BarViewWorking.Tag = 1
        '
        'BarViewArchived
        '
        Me.BarViewArchived.Caption = "Arşiv"
        Me.BarViewArchived.Id = 27
        Me.BarViewArchived.ImageOptions.Image = CType(resources.GetObject("BarViewArchived.ImageOptions.Image"), System.Drawing.Image)
        Me.BarViewArchived.Name = "BarViewArchived"
        Me.BarViewArchived.Tag = 2
        '
        'BarViewReview
        '
        Me.BarViewReview.Caption = "Gözden Geçirme Bekleyenler"
        Me.BarViewReview.Id = 28
        Me.BarViewReview.ImageOptions.Image = CType(resources.GetObject("BarViewReview.ImageOptions.Image"), System.Drawing.Image)
        Me.BarViewReview.Name = "BarViewReview"
        Me.BarViewReview.Tag = 3
        '
        'BarButtonRestoreDocument
        '
        Me.BarButtonRestoreDocument.Caption = "Arşivden Geri Al"
        Me.BarButtonRestoreDocument.Enabled = False
        Me.BarButtonRestoreDocument.Id = 29
        Me.BarButtonRestoreDocument.ImageOptions.Image = CType(resources.GetObject("BarButtonRestoreDocument.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonRestoreDocument.Name = "BarButtonRestoreDocument"
        '
        'BarButtonPermanentDelete
        '
        Me.BarButtonPermanentDelete.Caption = "Kalıcı Sil"
        Me.BarButtonPermanentDelete.Enabled = False
        Me.BarButtonPermanentDelete.Id = 30
        Me.BarButtonPermanentDelete.ImageOptions.Image = CType(resources.GetObject("BarButtonPermanentDelete.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonPermanentDelete.Name = "BarButtonPermanentDelete"
        '
        'TabDocumentIdentity
        '
        Me.TabDocumentIdentity.Caption = "Doküman Kimliği"
        Me.TabDocumentIdentity.Controls.Add(Me.LayoutIdentity)
        Me.TabDocumentIdentity.ImageOptions.Image = CType(resources.GetObject("TabDocumentIdentity.ImageOptions.Image"), System.Drawing.Image)
        Me.TabDocumentIdentity.Name = "TabDocumentIdentity"
        Me.TabDocumentIdentity.Size = New System.Drawing.Size(1276, 306)
        '
        'LayoutIdentity
        '
        Me.LayoutIdentity.Controls.Add(Me.txtDocumentCode)
        Me.LayoutIdentity.Controls.Add(Me.txtDocumentType)
        Me.LayoutIdentity.Controls.Add(Me.txtDocumentDepartment)
        Me.LayoutIdentity.Controls.Add(Me.lookDocumentOwner)
        Me.LayoutIdentity.Controls.Add(Me.spinReviewDays)
        Me.LayoutIdentity.Controls.Add(Me.btnSaveIdentity)
        Me.LayoutIdentity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutIdentity.Location = New System.Drawing.Point(0, 0)
        Me.LayoutIdentity.Name = "LayoutIdentity"
        Me.LayoutIdentity.Root = Me.RootLayoutIdentity
        Me.LayoutIdentity.Size = New System.Drawing.Size(1276, 306)
        Me.LayoutIdentity.TabIndex = 0
        '
        'txtDocumentCode
        '
        Me.txtDocumentCode.Location = New System.Drawing.Point(6, 21)
        Me.txtDocumentCode.Name = "txtDocumentCode"
        Me.txtDocumentCode.Properties.MaxLength = 80
        Me.txtDocumentCode.Size = New System.Drawing.Size(1264, 22)
        Me.txtDocumentCode.StyleController = Me.LayoutIdentity
        Me.txtDocumentCode.TabIndex = 4
        '
        'txtDocumentType
        '
        Me.txtDocumentType.Location = New System.Drawing.Point(6, 68)
        Me.txtDocumentType.Name = "txtDocumentType"
        Me.txtDocumentType.Properties.MaxLength = 80
        Me.txtDocumentType.Size = New System.Drawing.Size(1264, 22)
        Me.txtDocumentType.StyleController = Me.LayoutIdentity
        Me.txtDocumentType.TabIndex = 5
        '
        'txtDocumentDepartment
        '
        Me.txtDocumentDepartment.Location = New System.Drawing.Point(6, 115)
        Me.txtDocumentDepartment.Name = "txtDocumentDepartment"
        Me.txtDocumentDepartment.Properties.MaxLength = 100
        Me.txtDocumentDepartment.Size = New System.Drawing.Size(1264, 22)
        Me.txtDocumentDepartment.StyleController = Me.LayoutIdentity
        Me.txtDocumentDepartment.TabIndex = 6
        '
        'lookDocumentOwner
        '
        Me.lookDocumentOwner.Location = New System.Drawing.Point(6, 162)
        Me.lookDocumentOwner.Name = "lookDocumentOwner"
        Me.lookDocumentOwner.Properties.NullText = "Seçiniz"
        Me.lookDocumentOwner.Size = New System.Drawing.Size(1264, 22)
        Me.lookDocumentOwner.StyleController = Me.LayoutIdentity
        Me.lookDocumentOwner.TabIndex = 7
        '
        'spinReviewDays
        '
        Me.spinReviewDays.EditValue = New Decimal(New Integer() {365, 0, 0, 0})
        Me.spinReviewDays.Location = New System.Drawing.Point(6, 209)
        Me.spinReviewDays.Name = "spinReviewDays"
        Me.spinReviewDays.Properties.IsFloatValue = False
        Me.spinReviewDays.Properties.MaskSettings.Set("mask", "N00")
        Me.spinReviewDays.Properties.MaxValue = New Decimal(New Integer() {3650, 0, 0, 0})
        Me.spinReviewDays.Properties.MinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.spinReviewDays.Size = New System.Drawing.Size(1264, 22)
        Me.spinReviewDays.StyleController = Me.LayoutIdentity
        Me.spinReviewDays.TabIndex = 8
        '
        'btnSaveIdentity
        '
        Me.btnSaveIdentity.ImageOptions.Image = CType(resources.GetObject("btnSaveIdentity.ImageOptions.Image"), System.Drawing.Image)
        Me.btnSaveIdentity.Location = New System.Drawing.Point(6, 239)
        Me.btnSaveIdentity.Name = "btnSaveIdentity"
        Me.btnSaveIdentity.Size = New System.Drawing.Size(1264, 22)
        Me.btnSaveIdentity.StyleController = Me.LayoutIdentity
        Me.btnSaveIdentity.TabIndex = 9
        Me.btnSaveIdentity.Text = "Doküman Kimliğini Kaydet"
        '
        'RootLayoutIdentity
        '
        Me.RootLayoutIdentity.GroupBordersVisible = False
        Me.RootLayoutIdentity.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutItemtxtDocumentCode, Me.LayoutItemtxtDocumentType, Me.LayoutItemtxtDocumentDepartment, Me.LayoutItemlookDocumentOwner, Me.LayoutItemspinReviewDays, Me.LayoutItembtnSaveIdentity})
        Me.RootLayoutIdentity.Name = "RootLayoutIdentity"
        Me.RootLayoutIdentity.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.RootLayoutIdentity.Size = New System.Drawing.Size(1276, 306)
        Me.RootLayoutIdentity.TextVisible = False
        '
        'LayoutItemtxtDocumentCode
        '
        Me.LayoutItemtxtDocumentCode.Control = Me.txtDocumentCode
        Me.LayoutItemtxtDocumentCode.Location = New System.Drawing.Point(0, 0)
        Me.LayoutItemtxtDocumentCode.Name = "LayoutItemtxtDocumentCode"
        Me.LayoutItemtxtDocumentCode.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtDocumentCode.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtDocumentCode.Text = "Doküman Kodu"
        Me.LayoutItemtxtDocumentCode.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtDocumentCode.TextSize = New System.Drawing.Size(152, 13)
        '
        'LayoutItemtxtDocumentType
        '
        Me.LayoutItemtxtDocumentType.Control = Me.txtDocumentType
        Me.LayoutItemtxtDocumentType.Location = New System.Drawing.Point(0, 47)
        Me.LayoutItemtxtDocumentType.Name = "LayoutItemtxtDocumentType"
        Me.LayoutItemtxtDocumentType.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtDocumentType.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtDocumentType.Text = "Doküman Türü"
        Me.LayoutItemtxtDocumentType.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtDocumentType.TextSize = New System.Drawing.Size(152, 13)
        '
        'LayoutItemtxtDocumentDepartment
        '
        Me.LayoutItemtxtDocumentDepartment.Control = Me.txtDocumentDepartment
        Me.LayoutItemtxtDocumentDepartment.Location = New System.Drawing.Point(0, 94)
        Me.LayoutItemtxtDocumentDepartment.Name = "LayoutItemtxtDocumentDepartment"
        Me.LayoutItemtxtDocumentDepartment.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtDocumentDepartment.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtDocumentDepartment.Text = "Bölüm"
        Me.LayoutItemtxtDocumentDepartment.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtDocumentDepartment.TextSize = New System.Drawing.Size(152, 13)
        '
        'LayoutItemlookDocumentOwner
        '
        Me.LayoutItemlookDocumentOwner.Control = Me.lookDocumentOwner
        Me.LayoutItemlookDocumentOwner.Location = New System.Drawing.Point(0, 141)
        Me.LayoutItemlookDocumentOwner.Name = "LayoutItemlookDocumentOwner"
        Me.LayoutItemlookDocumentOwner.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemlookDocumentOwner.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemlookDocumentOwner.Text = "Doküman Sorumlusu"
        Me.LayoutItemlookDocumentOwner.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemlookDocumentOwner.TextSize = New System.Drawing.Size(152, 13)
        '
        'LayoutItemspinReviewDays
        '
        Me.LayoutItemspinReviewDays.Control = Me.spinReviewDays
        Me.LayoutItemspinReviewDays.Location = New System.Drawing.Point(0, 188)
        Me.LayoutItemspinReviewDays.Name = "LayoutItemspinReviewDays"
        Me.LayoutItemspinReviewDays.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemspinReviewDays.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemspinReviewDays.Text = "Gözden Geçirme Periyodu (Gün)"
        Me.LayoutItemspinReviewDays.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemspinReviewDays.TextSize = New System.Drawing.Size(152, 13)
        '
        'LayoutItembtnSaveIdentity
        '
        Me.LayoutItembtnSaveIdentity.Control = Me.btnSaveIdentity
        Me.LayoutItembtnSaveIdentity.Location = New System.Drawing.Point(0, 235)
        Me.LayoutItembtnSaveIdentity.Name = "LayoutItembtnSaveIdentity"
        Me.LayoutItembtnSaveIdentity.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItembtnSaveIdentity.Size = New System.Drawing.Size(1276, 71)
        Me.LayoutItembtnSaveIdentity.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItembtnSaveIdentity.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutItembtnSaveIdentity.TextVisible = False
        '
        'TabDocumentDistribution
        '
        Me.TabDocumentDistribution.Caption = "Dağıtım / Okundu"
        Me.TabDocumentDistribution.Controls.Add(Me.GridDistribution)
        Me.TabDocumentDistribution.Controls.Add(Me.PanelDistribution)
        Me.TabDocumentDistribution.ImageOptions.Image = CType(resources.GetObject("TabDocumentDistribution.ImageOptions.Image"), System.Drawing.Image)
        Me.TabDocumentDistribution.Name = "TabDocumentDistribution"
        Me.TabDocumentDistribution.Size = New System.Drawing.Size(1276, 306)
        '
        'GridDistribution
        '
        Me.GridDistribution.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDistribution.Location = New System.Drawing.Point(0, 38)
        Me.GridDistribution.MainView = Me.ViewDistribution
        Me.GridDistribution.Name = "GridDistribution"
        Me.GridDistribution.Size = New System.Drawing.Size(1276, 268)
        Me.GridDistribution.TabIndex = 0
        Me.GridDistribution.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ViewDistribution})
        '
        'ViewDistribution
        '
        Me.ViewDistribution.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColumnViewDistribution0, Me.ColumnViewDistribution1, Me.ColumnViewDistribution2, Me.ColumnViewDistribution3, Me.ColumnViewDistribution4})
        Me.ViewDistribution.GridControl = Me.GridDistribution
        Me.ViewDistribution.Name = "ViewDistribution"
        Me.ViewDistribution.OptionsBehavior.Editable = False
        Me.ViewDistribution.OptionsView.ShowAutoFilterRow = True
        Me.ViewDistribution.OptionsView.ShowGroupPanel = False
        '
        'ColumnViewDistribution0
        '
        Me.ColumnViewDistribution0.Caption = "Kullanıcı"
        Me.ColumnViewDistribution0.FieldName = "USERNAME"
        Me.ColumnViewDistribution0.Name = "ColumnViewDistribution0"
        Me.ColumnViewDistribution0.Visible = True
        Me.ColumnViewDistribution0.VisibleIndex = 0
        '
        'ColumnViewDistribution1
        '
        Me.ColumnViewDistribution1.Caption = "Dağıtan"
        Me.ColumnViewDistribution1.FieldName = "ASSIGNER"
        Me.ColumnViewDistribution1.Name = "ColumnViewDistribution1"
        Me.ColumnViewDistribution1.Visible = True
        Me.ColumnViewDistribution1.VisibleIndex = 1
        '
        'ColumnViewDistribution2
        '
        Me.ColumnViewDistribution2.Caption = "Dağıtım Tarihi"
        Me.ColumnViewDistribution2.FieldName = "ASSIGNEDAT"
        Me.ColumnViewDistribution2.Name = "ColumnViewDistribution2"
        Me.ColumnViewDistribution2.Visible = True
        Me.ColumnViewDistribution2.VisibleIndex = 2
        '
        'ColumnViewDistribution3
        '
        Me.ColumnViewDistribution3.Caption = "Okuma Durumu"
        Me.ColumnViewDistribution3.FieldName = "READSTATUS"
        Me.ColumnViewDistribution3.Name = "ColumnViewDistribution3"
        Me.ColumnViewDistribution3.Visible = True
        Me.ColumnViewDistribution3.VisibleIndex = 3
        '
        'ColumnViewDistribution4
        '
        Me.ColumnViewDistribution4.Caption = "Okunma Tarihi"
        Me.ColumnViewDistribution4.FieldName = "READAT"
        Me.ColumnViewDistribution4.Name = "ColumnViewDistribution4"
        Me.ColumnViewDistribution4.Visible = True
        Me.ColumnViewDistribution4.VisibleIndex = 4
        '
        'PanelDistribution
        '
        Me.PanelDistribution.Controls.Add(Me.lookDistributionUser)
        Me.PanelDistribution.Controls.Add(Me.btnAssignDistribution)
        Me.PanelDistribution.Controls.Add(Me.btnMarkRead)
        Me.PanelDistribution.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelDistribution.Location = New System.Drawing.Point(0, 0)
        Me.PanelDistribution.Name = "PanelDistribution"
        Me.PanelDistribution.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelDistribution.Size = New System.Drawing.Size(1276, 38)
        Me.PanelDistribution.TabIndex = 1
        '
        'lookDistributionUser
        '
        Me.lookDistributionUser.Location = New System.Drawing.Point(7, 7)
        Me.lookDistributionUser.Name = "lookDistributionUser"
        Me.lookDistributionUser.Properties.NullText = "Seçiniz..."
        Me.lookDistributionUser.Size = New System.Drawing.Size(340, 22)
        Me.lookDistributionUser.TabIndex = 0
        '
        'btnAssignDistribution
        '
        Me.btnAssignDistribution.ImageOptions.Image = CType(resources.GetObject("btnAssignDistribution.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAssignDistribution.Location = New System.Drawing.Point(353, 7)
        Me.btnAssignDistribution.Name = "btnAssignDistribution"
        Me.btnAssignDistribution.Size = New System.Drawing.Size(125, 26)
        Me.btnAssignDistribution.TabIndex = 1
        Me.btnAssignDistribution.Text = "Kullanıcıya Dağıt"
        '
        'btnMarkRead
        '
        Me.btnMarkRead.ImageOptions.Image = CType(resources.GetObject("btnMarkRead.ImageOptions.Image"), System.Drawing.Image)
        Me.btnMarkRead.Location = New System.Drawing.Point(484, 7)
        Me.btnMarkRead.Name = "btnMarkRead"
        Me.btnMarkRead.Size = New System.Drawing.Size(125, 26)
        Me.btnMarkRead.TabIndex = 2
        Me.btnMarkRead.Text = "Okudum"
        '
        'TabDocumentReview
        '
        Me.TabDocumentReview.Caption = "Gözden Geçirme"
        Me.TabDocumentReview.Controls.Add(Me.LayoutReview)
        Me.TabDocumentReview.ImageOptions.Image = CType(resources.GetObject("TabDocumentReview.ImageOptions.Image"), System.Drawing.Image)
        Me.TabDocumentReview.Name = "TabDocumentReview"
        Me.TabDocumentReview.Size = New System.Drawing.Size(1276, 306)
        '
        'LayoutReview
        '
        Me.LayoutReview.Controls.Add(Me.txtLastReview)
        Me.LayoutReview.Controls.Add(Me.txtNextReview)
        Me.LayoutReview.Controls.Add(Me.txtReviewBy)
        Me.LayoutReview.Controls.Add(Me.memoReviewOutcome)
        Me.LayoutReview.Controls.Add(Me.btnReviewRecord)
        Me.LayoutReview.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutReview.Location = New System.Drawing.Point(0, 0)
        Me.LayoutReview.Name = "LayoutReview"
        Me.LayoutReview.Root = Me.RootLayoutReview
        Me.LayoutReview.Size = New System.Drawing.Size(1276, 306)
        Me.LayoutReview.TabIndex = 0
        '
        'txtLastReview
        '
        Me.txtLastReview.Location = New System.Drawing.Point(6, 21)
        Me.txtLastReview.Name = "txtLastReview"
        Me.txtLastReview.Properties.ReadOnly = True
        Me.txtLastReview.Size = New System.Drawing.Size(1264, 22)
        Me.txtLastReview.StyleController = Me.LayoutReview
        Me.txtLastReview.TabIndex = 4
        '
        'txtNextReview
        '
        Me.txtNextReview.Location = New System.Drawing.Point(6, 68)
        Me.txtNextReview.Name = "txtNextReview"
        Me.txtNextReview.Properties.ReadOnly = True
        Me.txtNextReview.Size = New System.Drawing.Size(1264, 22)
        Me.txtNextReview.StyleController = Me.LayoutReview
        Me.txtNextReview.TabIndex = 5
        '
        'txtReviewBy
        '
        Me.txtReviewBy.Location = New System.Drawing.Point(6, 115)
        Me.txtReviewBy.Name = "txtReviewBy"
        Me.txtReviewBy.Properties.ReadOnly = True
        Me.txtReviewBy.Size = New System.Drawing.Size(1264, 22)
        Me.txtReviewBy.StyleController = Me.LayoutReview
        Me.txtReviewBy.TabIndex = 6
        '
        'memoReviewOutcome
        '
        Me.memoReviewOutcome.Location = New System.Drawing.Point(6, 162)
        Me.memoReviewOutcome.Name = "memoReviewOutcome"
        Me.memoReviewOutcome.Properties.MaxLength = 180
        Me.memoReviewOutcome.Size = New System.Drawing.Size(1264, 110)
        Me.memoReviewOutcome.StyleController = Me.LayoutReview
        Me.memoReviewOutcome.TabIndex = 7
        '
        'btnReviewRecord
        '
        Me.btnReviewRecord.ImageOptions.Image = CType(resources.GetObject("btnReviewRecord.ImageOptions.Image"), System.Drawing.Image)
        Me.btnReviewRecord.Location = New System.Drawing.Point(6, 280)
        Me.btnReviewRecord.Name = "btnReviewRecord"
        Me.btnReviewRecord.Size = New System.Drawing.Size(1264, 22)
        Me.btnReviewRecord.StyleController = Me.LayoutReview
        Me.btnReviewRecord.TabIndex = 8
        Me.btnReviewRecord.Text = "Gözden Geçirmeyi Kaydet"
        '
        'RootLayoutReview
        '
        Me.RootLayoutReview.GroupBordersVisible = False
        Me.RootLayoutReview.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutItemtxtLastReview, Me.LayoutItemtxtNextReview, Me.LayoutItemtxtReviewBy, Me.LayoutItemmemoReviewOutcome, Me.LayoutItembtnReviewRecord})
        Me.RootLayoutReview.Name = "RootLayoutReview"
        Me.RootLayoutReview.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.RootLayoutReview.Size = New System.Drawing.Size(1276, 306)
        Me.RootLayoutReview.TextVisible = False
        '
        'LayoutItemtxtLastReview
        '
        Me.LayoutItemtxtLastReview.Control = Me.txtLastReview
        Me.LayoutItemtxtLastReview.Location = New System.Drawing.Point(0, 0)
        Me.LayoutItemtxtLastReview.Name = "LayoutItemtxtLastReview"
        Me.LayoutItemtxtLastReview.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtLastReview.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtLastReview.Text = "Son Gözden Geçirme"
        Me.LayoutItemtxtLastReview.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtLastReview.TextSize = New System.Drawing.Size(171, 13)
        '
        'LayoutItemtxtNextReview
        '
        Me.LayoutItemtxtNextReview.Control = Me.txtNextReview
        Me.LayoutItemtxtNextReview.Location = New System.Drawing.Point(0, 47)
        Me.LayoutItemtxtNextReview.Name = "LayoutItemtxtNextReview"
        Me.LayoutItemtxtNextReview.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtNextReview.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtNextReview.Text = "Sonraki Gözden Geçirme"
        Me.LayoutItemtxtNextReview.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtNextReview.TextSize = New System.Drawing.Size(171, 13)
        '
        'LayoutItemtxtReviewBy
        '
        Me.LayoutItemtxtReviewBy.Control = Me.txtReviewBy
        Me.LayoutItemtxtReviewBy.Location = New System.Drawing.Point(0, 94)
        Me.LayoutItemtxtReviewBy.Name = "LayoutItemtxtReviewBy"
        Me.LayoutItemtxtReviewBy.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemtxtReviewBy.Size = New System.Drawing.Size(1276, 47)
        Me.LayoutItemtxtReviewBy.Text = "Gözden Geçiren"
        Me.LayoutItemtxtReviewBy.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemtxtReviewBy.TextSize = New System.Drawing.Size(171, 13)
        '
        'LayoutItemmemoReviewOutcome
        '
        Me.LayoutItemmemoReviewOutcome.Control = Me.memoReviewOutcome
        Me.LayoutItemmemoReviewOutcome.Location = New System.Drawing.Point(0, 141)
        Me.LayoutItemmemoReviewOutcome.Name = "LayoutItemmemoReviewOutcome"
        Me.LayoutItemmemoReviewOutcome.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItemmemoReviewOutcome.Size = New System.Drawing.Size(1276, 135)
        Me.LayoutItemmemoReviewOutcome.Text = "Gözden Geçirme Sonucu / Gerekçesi"
        Me.LayoutItemmemoReviewOutcome.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItemmemoReviewOutcome.TextSize = New System.Drawing.Size(171, 13)
        '
        'LayoutItembtnReviewRecord
        '
        Me.LayoutItembtnReviewRecord.Control = Me.btnReviewRecord
        Me.LayoutItembtnReviewRecord.Location = New System.Drawing.Point(0, 276)
        Me.LayoutItembtnReviewRecord.Name = "LayoutItembtnReviewRecord"
        Me.LayoutItembtnReviewRecord.Padding = New DevExpress.XtraLayout.Utils.Padding(6, 6, 4, 4)
        Me.LayoutItembtnReviewRecord.Size = New System.Drawing.Size(1276, 30)
        Me.LayoutItembtnReviewRecord.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutItembtnReviewRecord.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutItembtnReviewRecord.TextVisible = False
        '
        'GridLinkedDocuments
        '
        Me.GridLinkedDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridLinkedDocuments.Location = New System.Drawing.Point(0, 38)
        Me.GridLinkedDocuments.MainView = Me.ViewLinkedDocuments
        Me.GridLinkedDocuments.Name = "GridLinkedDocuments"
        Me.GridLinkedDocuments.Size = New System.Drawing.Size(1276, 268)
        Me.GridLinkedDocuments.TabIndex = 0
        Me.GridLinkedDocuments.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.ViewLinkedDocuments})
        '
        'ViewLinkedDocuments
        '
        Me.ViewLinkedDocuments.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.ColumnViewLinkedDocuments0, Me.ColumnViewLinkedDocuments1, Me.ColumnViewLinkedDocuments2, Me.ColumnViewLinkedDocuments3, Me.ColumnViewLinkedDocuments4, Me.ColumnViewLinkedDocuments5, Me.ColumnViewLinkedDocuments6, Me.ColumnViewLinkedDocuments7})
        Me.ViewLinkedDocuments.GridControl = Me.GridLinkedDocuments
        Me.ViewLinkedDocuments.Name = "ViewLinkedDocuments"
        Me.ViewLinkedDocuments.OptionsBehavior.Editable = False
        Me.ViewLinkedDocuments.OptionsView.ShowAutoFilterRow = True
        Me.ViewLinkedDocuments.OptionsView.ShowGroupPanel = False
        '
        'ColumnViewLinkedDocuments0
        '
        Me.ColumnViewLinkedDocuments0.Caption = "Doküman Kodu"
        Me.ColumnViewLinkedDocuments0.FieldName = "DOCCODE"
        Me.ColumnViewLinkedDocuments0.Name = "ColumnViewLinkedDocuments0"
        Me.ColumnViewLinkedDocuments0.Visible = True
        Me.ColumnViewLinkedDocuments0.VisibleIndex = 0
        '
        'ColumnViewLinkedDocuments1
        '
        Me.ColumnViewLinkedDocuments1.Caption = "Doküman Adı"
        Me.ColumnViewLinkedDocuments1.FieldName = "DOCNAME"
        Me.ColumnViewLinkedDocuments1.Name = "ColumnViewLinkedDocuments1"
        Me.ColumnViewLinkedDocuments1.Visible = True
        Me.ColumnViewLinkedDocuments1.VisibleIndex = 1
        '
        'ColumnViewLinkedDocuments2
        '
        Me.ColumnViewLinkedDocuments2.Caption = "Tür"
        Me.ColumnViewLinkedDocuments2.FieldName = "DOCTYPE"
        Me.ColumnViewLinkedDocuments2.Name = "ColumnViewLinkedDocuments2"
        Me.ColumnViewLinkedDocuments2.Visible = True
        Me.ColumnViewLinkedDocuments2.VisibleIndex = 2
        '
        'ColumnViewLinkedDocuments3
        '
        Me.ColumnViewLinkedDocuments3.Caption = "Revizyon"
        Me.ColumnViewLinkedDocuments3.FieldName = "REVNO"
        Me.ColumnViewLinkedDocuments3.Name = "ColumnViewLinkedDocuments3"
        Me.ColumnViewLinkedDocuments3.Visible = True
        Me.ColumnViewLinkedDocuments3.VisibleIndex = 3
        '
        'ColumnViewLinkedDocuments4
        '
        Me.ColumnViewLinkedDocuments4.Caption = "Durum"
        Me.ColumnViewLinkedDocuments4.FieldName = "DURUM"
        Me.ColumnViewLinkedDocuments4.Name = "ColumnViewLinkedDocuments4"
        Me.ColumnViewLinkedDocuments4.Visible = True
        Me.ColumnViewLinkedDocuments4.VisibleIndex = 4
        '
        'ColumnViewLinkedDocuments5
        '
        Me.ColumnViewLinkedDocuments5.Caption = "İlişki / Açıklama"
        Me.ColumnViewLinkedDocuments5.FieldName = "RELATION"
        Me.ColumnViewLinkedDocuments5.Name = "ColumnViewLinkedDocuments5"
        Me.ColumnViewLinkedDocuments5.Visible = True
        Me.ColumnViewLinkedDocuments5.VisibleIndex = 5
        '
        'ColumnViewLinkedDocuments6
        '
        Me.ColumnViewLinkedDocuments6.Caption = "Ekleyen"
        Me.ColumnViewLinkedDocuments6.FieldName = "CREATEDBY"
        Me.ColumnViewLinkedDocuments6.Name = "ColumnViewLinkedDocuments6"
        Me.ColumnViewLinkedDocuments6.Visible = True
        Me.ColumnViewLinkedDocuments6.VisibleIndex = 6
        '
        'ColumnViewLinkedDocuments7
        '
        Me.ColumnViewLinkedDocuments7.Caption = "Tarih"
        Me.ColumnViewLinkedDocuments7.FieldName = "CREATEDAT"
        Me.ColumnViewLinkedDocuments7.Name = "ColumnViewLinkedDocuments7"
        Me.ColumnViewLinkedDocuments7.Visible = True
        Me.ColumnViewLinkedDocuments7.VisibleIndex = 7
        '
        'PanelLinks
        '
        Me.PanelLinks.Controls.Add(Me.lookLinkDocument)
        Me.PanelLinks.Controls.Add(Me.btnLinkAdd)
        Me.PanelLinks.Controls.Add(Me.btnLinkRemove)
        Me.PanelLinks.Controls.Add(Me.btnLinkOpen)
        Me.PanelLinks.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelLinks.Location = New System.Drawing.Point(0, 0)
        Me.PanelLinks.Name = "PanelLinks"
        Me.PanelLinks.Padding = New System.Windows.Forms.Padding(4)
        Me.PanelLinks.Size = New System.Drawing.Size(1276, 38)
        Me.PanelLinks.TabIndex = 1
        '
        'lookLinkDocument
        '
        Me.lookLinkDocument.Location = New System.Drawing.Point(7, 7)
        Me.lookLinkDocument.Name = "lookLinkDocument"
        Me.lookLinkDocument.Properties.NullText = "Seçiniz..."
        Me.lookLinkDocument.Size = New System.Drawing.Size(340, 22)
        Me.lookLinkDocument.TabIndex = 0
        '
        'btnLinkAdd
        '
        Me.btnLinkAdd.Location = New System.Drawing.Point(353, 7)
        Me.btnLinkAdd.Name = "btnLinkAdd"
        Me.btnLinkAdd.Size = New System.Drawing.Size(125, 26)
        Me.btnLinkAdd.TabIndex = 1
        Me.btnLinkAdd.Text = "Bağlantı Ekle"
        '
        'btnLinkRemove
        '
        Me.btnLinkRemove.Location = New System.Drawing.Point(484, 7)
        Me.btnLinkRemove.Name = "btnLinkRemove"
        Me.btnLinkRemove.Size = New System.Drawing.Size(125, 26)
        Me.btnLinkRemove.TabIndex = 2
        Me.btnLinkRemove.Text = "Bağlantıyı Kaldır"
        '
        'btnLinkOpen
        '
        Me.btnLinkOpen.Location = New System.Drawing.Point(615, 7)
        Me.btnLinkOpen.Name = "btnLinkOpen"
        Me.btnLinkOpen.Size = New System.Drawing.Size(125, 26)
        Me.btnLinkOpen.TabIndex = 3
        Me.btnLinkOpen.Text = "Dosyayı Aç"
        '
        'ColumnDocumentCode
        '
        Me.ColumnDocumentCode.Caption = "Doküman Kodu"
        Me.ColumnDocumentCode.FieldName = "DOCCODE"
        Me.ColumnDocumentCode.Name = "ColumnDocumentCode"
        Me.ColumnDocumentCode.Visible = True
        Me.ColumnDocumentCode.VisibleIndex = 1
        Me.ColumnDocumentCode.Width = 120
        '
        'ColumnDocumentType
        '
        Me.ColumnDocumentType.Caption = "Tür"
        Me.ColumnDocumentType.FieldName = "DOCTYPE"
        Me.ColumnDocumentType.Name = "ColumnDocumentType"
        Me.ColumnDocumentType.Visible = True
        Me.ColumnDocumentType.VisibleIndex = 4
        Me.ColumnDocumentType.Width = 120
        '
        'ColumnDocumentDepartment
        '
        Me.ColumnDocumentDepartment.Caption = "Bölüm"
        Me.ColumnDocumentDepartment.FieldName = "DEPARTMENT"
        Me.ColumnDocumentDepartment.Name = "ColumnDocumentDepartment"
        Me.ColumnDocumentDepartment.Visible = True
        Me.ColumnDocumentDepartment.VisibleIndex = 5
        Me.ColumnDocumentDepartment.Width = 120
        '
        'ColumnDocumentOwner
        '
        Me.ColumnDocumentOwner.Caption = "Sorumlu"
        Me.ColumnDocumentOwner.FieldName = "OWNERNAME"
        Me.ColumnDocumentOwner.Name = "ColumnDocumentOwner"
        Me.ColumnDocumentOwner.Visible = True
        Me.ColumnDocumentOwner.VisibleIndex = 8
        Me.ColumnDocumentOwner.Width = 120
        '
        'ColumnDocumentApproval
        '
        Me.ColumnDocumentApproval.Caption = "Onay Tarihi"
        Me.ColumnDocumentApproval.FieldName = "APPROVALDATE"
        Me.ColumnDocumentApproval.Name = "ColumnDocumentApproval"
        Me.ColumnDocumentApproval.Visible = True
        Me.ColumnDocumentApproval.VisibleIndex = 9
        Me.ColumnDocumentApproval.Width = 120
        '
        'ColumnWorkingRevision
        '
        Me.ColumnWorkingRevision.Caption = "Çalışma Sürümü"
        Me.ColumnWorkingRevision.FieldName = "WORKINGREV"
        Me.ColumnWorkingRevision.Name = "ColumnWorkingRevision"
        Me.ColumnWorkingRevision.Visible = True
        Me.ColumnWorkingRevision.VisibleIndex = 10
        Me.ColumnWorkingRevision.Width = 120
        '
        'ColumnNextReview
        '
        Me.ColumnNextReview.Caption = "Gözden Geçirme"
        Me.ColumnNextReview.FieldName = "NEXTREVIEW"
        Me.ColumnNextReview.Name = "ColumnNextReview"
        Me.ColumnNextReview.Visible = True
        Me.ColumnNextReview.VisibleIndex = 11
        Me.ColumnNextReview.Width = 120
        '
        'ColumnRevisionStatus
        '
        Me.ColumnRevisionStatus.Caption = "Durum"
        Me.ColumnRevisionStatus.FieldName = "DURUM"
        Me.ColumnRevisionStatus.Name = "ColumnRevisionStatus"
        Me.ColumnRevisionStatus.Visible = True
        Me.ColumnRevisionStatus.VisibleIndex = 3
        Me.ColumnRevisionStatus.Width = 120
        '
        'ColumnRevisionAuthor
        '
        Me.ColumnRevisionAuthor.Caption = "Revize Eden"
        Me.ColumnRevisionAuthor.FieldName = "REVISERNAME"
        Me.ColumnRevisionAuthor.Name = "ColumnRevisionAuthor"
        Me.ColumnRevisionAuthor.Visible = True
        Me.ColumnRevisionAuthor.VisibleIndex = 4
        Me.ColumnRevisionAuthor.Width = 120
        '
        'ColumnRevisionReason
        '
        Me.ColumnRevisionReason.Caption = "Değişiklik Nedeni"
        Me.ColumnRevisionReason.FieldName = "REVISIONREASON"
        Me.ColumnRevisionReason.Name = "ColumnRevisionReason"
        Me.ColumnRevisionReason.Visible = True
        Me.ColumnRevisionReason.VisibleIndex = 5
        Me.ColumnRevisionReason.Width = 120
        '
        'ColumnRevisionApprover
        '
        Me.ColumnRevisionApprover.Caption = "Onaylayan"
        Me.ColumnRevisionApprover.FieldName = "APPROVERNAME"
        Me.ColumnRevisionApprover.Name = "ColumnRevisionApprover"
        Me.ColumnRevisionApprover.Visible = True
        Me.ColumnRevisionApprover.VisibleIndex = 6
        Me.ColumnRevisionApprover.Width = 120
        '
        'ColumnRevisionApprovedAt
        '
        Me.ColumnRevisionApprovedAt.Caption = "Onay Tarihi"
        Me.ColumnRevisionApprovedAt.FieldName = "APPROVALDATE"
        Me.ColumnRevisionApprovedAt.Name = "ColumnRevisionApprovedAt"
        Me.ColumnRevisionApprovedAt.Visible = True
        Me.ColumnRevisionApprovedAt.VisibleIndex = 7
        Me.ColumnRevisionApprovedAt.Width = 120
        '
        'ColumnRevisionEffectiveAt
        '
        Me.ColumnRevisionEffectiveAt.Caption = "Yürürlük Tarihi"
        Me.ColumnRevisionEffectiveAt.FieldName = "EFFECTIVEDATE"
        Me.ColumnRevisionEffectiveAt.Name = "ColumnRevisionEffectiveAt"
        Me.ColumnRevisionEffectiveAt.Visible = True
        Me.ColumnRevisionEffectiveAt.VisibleIndex = 9
        Me.ColumnRevisionEffectiveAt.Width = 120
        '
        'ColumnRevisionCreator
        '
        Me.ColumnRevisionCreator.Caption = "Hazırlayan"
        Me.ColumnRevisionCreator.FieldName = "CREATORNAME"
        Me.ColumnRevisionCreator.Name = "ColumnRevisionCreator"
        Me.ColumnRevisionCreator.Visible = True
        Me.ColumnRevisionCreator.VisibleIndex = 10
        Me.ColumnRevisionCreator.Width = 120
        '
        'ColumnRevisionHash
        '
        Me.ColumnRevisionHash.Caption = "Dosya Özeti (SHA-256)"
        Me.ColumnRevisionHash.FieldName = "FILEHASH"
        Me.ColumnRevisionHash.Name = "ColumnRevisionHash"
        Me.ColumnRevisionHash.Width = 120
        '
        'DockManager1
        '
        Me.DockManager1.DockingOptions.ShowCaptionImage = True
        Me.DockManager1.DockingOptions.ShowCloseButton = False
        Me.DockManager1.DockingOptions.ShowMaximizeButton = False
        Me.DockManager1.Form = Me
        Me.DockManager1.MenuManager = Me.BarManager1
        Me.DockManager1.RootPanels.AddRange(New DevExpress.XtraBars.Docking.DockPanel() {Me.DockPanel1, Me.DockPanel4, Me.DockPanelDosyaGezgini})
        Me.DockManager1.TopZIndexControls.AddRange(New String() {"DevExpress.XtraBars.BarDockControl", "DevExpress.XtraBars.StandaloneBarDockControl", "System.Windows.Forms.MenuStrip", "System.Windows.Forms.StatusStrip", "System.Windows.Forms.StatusBar", "DevExpress.XtraBars.Ribbon.RibbonStatusBar", "DevExpress.XtraBars.Ribbon.RibbonControl", "DevExpress.XtraBars.Navigation.OfficeNavigationBar", "DevExpress.XtraBars.Navigation.TileNavPane", "DevExpress.XtraBars.TabFormControl", "DevExpress.XtraBars.FluentDesignSystem.FluentDesignFormControl", "DevExpress.XtraBars.ToolbarForm.ToolbarFormControl"})
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1, Me.Bar2})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.DockManager = Me.DockManager1
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.BarCheckItem1, Me.lblPath, Me.lblFolderID, Me.BarButtonItem1, Me.BarButtonItem2, Me.BarButtonItem3, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarSubItem1, Me.BarButtonItem6, Me.BarButtonItem7, Me.BarButtonItem8, Me.BarButtonItem9, Me.BarButtonItem10, Me.BarButtonItem11, Me.BarButtonItem12, Me.BarButtonItem13, Me.BarButtonRevizyonaAl, Me.BarSubItemDocumentView, Me.BarViewPublished, Me.BarViewWorking, Me.BarViewArchived, Me.BarViewReview, Me.BarButtonRestoreDocument, Me.BarButtonPermanentDelete})
        Me.BarManager1.MaxItemId = 31
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.Bar1.FloatLocation = New System.Drawing.Point(29, 93)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.lblPath, False), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.None, False, Me.lblFolderID, False)})
        Me.Bar1.Offset = 1
        Me.Bar1.OptionsBar.DrawBorder = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.Text = "Tools"
        Me.Bar1.Visible = False
        '
        'lblPath
        '
        Me.lblPath.Caption = "path"
        Me.lblPath.Id = 5
        Me.lblPath.Name = "lblPath"
        '
        'lblFolderID
        '
        Me.lblFolderID.Caption = "folderID"
        Me.lblFolderID.Id = 6
        Me.lblFolderID.Name = "lblFolderID"
        '
        'Bar2
        '
        Me.Bar2.BarName = "Custom 3"
        Me.Bar2.DockCol = 0
        Me.Bar2.DockRow = 0
        Me.Bar2.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar2.FloatLocation = New System.Drawing.Point(1474, 563)
        Me.Bar2.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarSubItemDocumentView, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem3, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem2, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem1, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonPermanentDelete, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem13, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonRevizyonaAl, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem5, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem4, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem12, "", True, True, True, 0, Nothing, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonRestoreDocument, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph)})
        Me.Bar2.OptionsBar.AllowQuickCustomization = False
        Me.Bar2.OptionsBar.DrawDragBorder = False
        Me.Bar2.OptionsBar.UseWholeRow = True
        Me.Bar2.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar2.Text = "Custom 3"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Yeni"
        Me.BarButtonItem3.Id = 11
        Me.BarButtonItem3.ImageOptions.Image = CType(resources.GetObject("BarButtonItem3.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem3.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem3.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Dosya Yükle"
        Me.BarButtonItem2.Id = 10
        Me.BarButtonItem2.ImageOptions.Image = CType(resources.GetObject("BarButtonItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem2.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem2.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Kaydet"
        Me.BarButtonItem1.Id = 9
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        '
        'BarButtonItem13
        '
        Me.BarButtonItem13.Caption = "Aç"
        Me.BarButtonItem13.Id = 22
        Me.BarButtonItem13.ImageOptions.Image = CType(resources.GetObject("BarButtonItem13.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem13.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem13.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem13.Name = "BarButtonItem13"
        '
        'BarButtonRevizyonaAl
        '
        Me.BarButtonRevizyonaAl.Caption = "Revizyona Al"
        Me.BarButtonRevizyonaAl.Hint = "Seçili yürürlükteki doküman için yeni dosya ve değişiklik notuyla taslak revizyon" &
    " oluşturur."
        Me.BarButtonRevizyonaAl.Id = 23
        Me.BarButtonRevizyonaAl.ImageOptions.Image = CType(resources.GetObject("BarButtonRevizyonaAl.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonRevizyonaAl.Name = "BarButtonRevizyonaAl"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Onaya Gönder"
        Me.BarButtonItem5.Id = 13
        Me.BarButtonItem5.ImageOptions.Image = CType(resources.GetObject("BarButtonItem5.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem5.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem5.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "Onayla ve Yürürlüğe Al"
        Me.BarButtonItem4.Id = 12
        Me.BarButtonItem4.ImageOptions.Image = CType(resources.GetObject("BarButtonItem4.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem4.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem4.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem12
        '
        Me.BarButtonItem12.Caption = "Arşivle"
        Me.BarButtonItem12.Id = 21
        Me.BarButtonItem12.ImageOptions.Image = CType(resources.GetObject("BarButtonItem12.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem12.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem12.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem12.Name = "BarButtonItem12"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(5, 5)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(1276, 30)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Size = New System.Drawing.Size(1512, 29)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 945)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Size = New System.Drawing.Size(1512, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 29)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 916)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(1512, 29)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 916)
        '
        'BarCheckItem1
        '
        Me.BarCheckItem1.Caption = "...."
        Me.BarCheckItem1.Id = 4
        Me.BarCheckItem1.Name = "BarCheckItem1"
        '
        'BarSubItem1
        '
        Me.BarSubItem1.Caption = "Yeni"
        Me.BarSubItem1.Id = 14
        Me.BarSubItem1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem6), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem7), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem8), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem9), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem10)})
        Me.BarSubItem1.Name = "BarSubItem1"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Doküman"
        Me.BarButtonItem6.Id = 15
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'BarButtonItem7
        '
        Me.BarButtonItem7.Caption = "Word"
        Me.BarButtonItem7.Id = 16
        Me.BarButtonItem7.Name = "BarButtonItem7"
        '
        'BarButtonItem8
        '
        Me.BarButtonItem8.Caption = "Excel"
        Me.BarButtonItem8.Id = 17
        Me.BarButtonItem8.Name = "BarButtonItem8"
        '
        'BarButtonItem9
        '
        Me.BarButtonItem9.Caption = "Metin Dosyası"
        Me.BarButtonItem9.Id = 18
        Me.BarButtonItem9.Name = "BarButtonItem9"
        '
        'BarButtonItem10
        '
        Me.BarButtonItem10.Caption = "Diagram"
        Me.BarButtonItem10.Id = 19
        Me.BarButtonItem10.Name = "BarButtonItem10"
        '
        'BarButtonItem11
        '
        Me.BarButtonItem11.Caption = "Dışa Ver"
        Me.BarButtonItem11.Id = 20
        Me.BarButtonItem11.Name = "BarButtonItem11"
        '
        'DockPanel1
        '
        Me.DockPanel1.Controls.Add(Me.DockPanel1_Container)
        Me.DockPanel1.Dock = DevExpress.XtraBars.Docking.DockingStyle.Left
        Me.DockPanel1.ID = New System.Guid("c19733d4-d679-453f-beee-98b4837f4995")
        Me.DockPanel1.ImageOptions.Image = CType(resources.GetObject("DockPanel1.ImageOptions.Image"), System.Drawing.Image)
        Me.DockPanel1.Location = New System.Drawing.Point(0, 29)
        Me.DockPanel1.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanel1.Name = "DockPanel1"
        Me.DockPanel1.OriginalSize = New System.Drawing.Size(220, 200)
        Me.DockPanel1.Size = New System.Drawing.Size(220, 916)
        Me.DockPanel1.Text = "Klasör Gezgini"
        '
        'DockPanel1_Container
        '
        Me.DockPanel1_Container.Controls.Add(Me.TreeList1)
        Me.DockPanel1_Container.Controls.Add(Me.ExplorerSearchPanel)
        Me.DockPanel1_Container.Location = New System.Drawing.Point(3, 31)
        Me.DockPanel1_Container.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanel1_Container.Name = "DockPanel1_Container"
        Me.DockPanel1_Container.Size = New System.Drawing.Size(213, 882)
        Me.DockPanel1_Container.TabIndex = 0
        '
        'TreeList1
        '
        Me.TreeList1.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TreeList1.Appearance.FocusedRow.Options.UseBackColor = True
        Me.TreeList1.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn3, Me.TreeListColumn5, Me.TreeListColumn1, Me.TreeListColumn2, Me.TreeListColumn4, Me.TreeListColumn6, Me.TreeListColumn7, Me.TreeListColumn8, Me.TreeListColumn9, Me.TreeListColumn10, Me.TreeListColumn11, Me.TreeListColumn12, Me.TreeListColumn13})
        Me.TreeList1.ColumnsImageList = Me.ImageCollection1
        Me.TreeList1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TreeList1.FixedLineWidth = 1
        Me.TreeList1.Location = New System.Drawing.Point(0, 80)
        Me.TreeList1.MinWidth = 23
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.OptionsBehavior.Editable = False
        Me.TreeList1.OptionsView.ShowColumns = False
        Me.TreeList1.OptionsView.ShowIndicator = False
        Me.TreeList1.SelectImageList = Me.ImageCollection1
        Me.TreeList1.Size = New System.Drawing.Size(213, 802)
        Me.TreeList1.StateImageList = Me.ImageCollection1
        Me.TreeList1.TabIndex = 38
        Me.TreeList1.TreeLevelWidth = 20
        '
        'TreeListColumn3
        '
        Me.TreeListColumn3.Caption = "Klasör"
        Me.TreeListColumn3.FieldName = "FolderName"
        Me.TreeListColumn3.MinWidth = 23
        Me.TreeListColumn3.Name = "TreeListColumn3"
        Me.TreeListColumn3.OptionsColumn.AllowEdit = False
        Me.TreeListColumn3.Visible = True
        Me.TreeListColumn3.VisibleIndex = 0
        Me.TreeListColumn3.Width = 84
        '
        'TreeListColumn5
        '
        Me.TreeListColumn5.Caption = "TreeListColumn5"
        Me.TreeListColumn5.FieldName = "TreeListColumn5"
        Me.TreeListColumn5.MinWidth = 23
        Me.TreeListColumn5.Name = "TreeListColumn5"
        Me.TreeListColumn5.Width = 84
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "TreeListColumn1"
        Me.TreeListColumn1.FieldName = "TreeListColumn1"
        Me.TreeListColumn1.MinWidth = 27
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Width = 100
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "Özel 1"
        Me.TreeListColumn2.FieldName = "FOLPRIVATE1"
        Me.TreeListColumn2.MinWidth = 21
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn4
        '
        Me.TreeListColumn4.Caption = "Özel 2"
        Me.TreeListColumn4.FieldName = "FOLPRIVATE2"
        Me.TreeListColumn4.MinWidth = 21
        Me.TreeListColumn4.Name = "TreeListColumn4"
        Me.TreeListColumn4.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn6
        '
        Me.TreeListColumn6.Caption = "Özel 3"
        Me.TreeListColumn6.FieldName = "FOLPRIVATE3"
        Me.TreeListColumn6.MinWidth = 21
        Me.TreeListColumn6.Name = "TreeListColumn6"
        Me.TreeListColumn6.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn7
        '
        Me.TreeListColumn7.Caption = "Özel 4"
        Me.TreeListColumn7.FieldName = "FOLPRIVATE4"
        Me.TreeListColumn7.MinWidth = 21
        Me.TreeListColumn7.Name = "TreeListColumn7"
        Me.TreeListColumn7.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn8
        '
        Me.TreeListColumn8.Caption = "Özel 5"
        Me.TreeListColumn8.FieldName = "FOLPRIVATE5"
        Me.TreeListColumn8.MinWidth = 21
        Me.TreeListColumn8.Name = "TreeListColumn8"
        Me.TreeListColumn8.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn9
        '
        Me.TreeListColumn9.Caption = "Özel 6"
        Me.TreeListColumn9.FieldName = "FOLPRIVATE6"
        Me.TreeListColumn9.MinWidth = 21
        Me.TreeListColumn9.Name = "TreeListColumn9"
        Me.TreeListColumn9.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn10
        '
        Me.TreeListColumn10.Caption = "Özel 7"
        Me.TreeListColumn10.FieldName = "FOLPRIVATE7"
        Me.TreeListColumn10.MinWidth = 21
        Me.TreeListColumn10.Name = "TreeListColumn10"
        Me.TreeListColumn10.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn11
        '
        Me.TreeListColumn11.Caption = "Özel 8"
        Me.TreeListColumn11.FieldName = "FOLPRIVATE8"
        Me.TreeListColumn11.MinWidth = 21
        Me.TreeListColumn11.Name = "TreeListColumn11"
        Me.TreeListColumn11.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn12
        '
        Me.TreeListColumn12.Caption = "Özel 9"
        Me.TreeListColumn12.FieldName = "FOLPRIVATE9"
        Me.TreeListColumn12.MinWidth = 21
        Me.TreeListColumn12.Name = "TreeListColumn12"
        Me.TreeListColumn12.OptionsColumn.ShowInCustomizationForm = False
        '
        'TreeListColumn13
        '
        Me.TreeListColumn13.Caption = "Özel 10"
        Me.TreeListColumn13.FieldName = "FOLPRIVATE10"
        Me.TreeListColumn13.MinWidth = 21
        Me.TreeListColumn13.Name = "TreeListColumn13"
        Me.TreeListColumn13.OptionsColumn.ShowInCustomizationForm = False
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "bofolder_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(1, "open_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(2, "deletehyperlink_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(3, "linestyle_16x16.png")
        '
        'ExplorerSearchPanel
        '
        Me.ExplorerSearchPanel.ColumnCount = 2
        Me.ExplorerSearchPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 72.0!))
        Me.ExplorerSearchPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 28.0!))
        Me.ExplorerSearchPanel.Controls.Add(Me.txtExplorerSearch, 0, 0)
        Me.ExplorerSearchPanel.Controls.Add(Me.cboExplorerType, 0, 1)
        Me.ExplorerSearchPanel.Controls.Add(Me.btnExplorerSearch, 1, 1)
        Me.ExplorerSearchPanel.Controls.Add(Me.lblExplorerResults, 0, 2)
        Me.ExplorerSearchPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.ExplorerSearchPanel.Location = New System.Drawing.Point(0, 0)
        Me.ExplorerSearchPanel.Name = "ExplorerSearchPanel"
        Me.ExplorerSearchPanel.RowCount = 3
        Me.ExplorerSearchPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.ExplorerSearchPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 28.0!))
        Me.ExplorerSearchPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.ExplorerSearchPanel.Size = New System.Drawing.Size(213, 80)
        Me.ExplorerSearchPanel.TabIndex = 39
        '
        'txtExplorerSearch
        '
        Me.ExplorerSearchPanel.SetColumnSpan(Me.txtExplorerSearch, 2)
        Me.txtExplorerSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExplorerSearch.Location = New System.Drawing.Point(3, 3)
        Me.txtExplorerSearch.Name = "txtExplorerSearch"
        Me.txtExplorerSearch.Properties.NullValuePrompt = "Kod, ad, açıklama, özel kod ara..."
        Me.txtExplorerSearch.Size = New System.Drawing.Size(207, 22)
        Me.txtExplorerSearch.TabIndex = 0
        '
        'cboExplorerType
        '
        Me.cboExplorerType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cboExplorerType.EditValue = "Tüm dosyalar"
        Me.cboExplorerType.Location = New System.Drawing.Point(3, 31)
        Me.cboExplorerType.Name = "cboExplorerType"
        Me.cboExplorerType.Properties.Items.AddRange(New Object() {"Tüm dosyalar", "PDF", "Excel / CSV"})
        Me.cboExplorerType.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cboExplorerType.Size = New System.Drawing.Size(147, 22)
        Me.cboExplorerType.TabIndex = 1
        '
        'btnExplorerSearch
        '
        Me.btnExplorerSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnExplorerSearch.Location = New System.Drawing.Point(156, 31)
        Me.btnExplorerSearch.Name = "btnExplorerSearch"
        Me.btnExplorerSearch.Size = New System.Drawing.Size(54, 22)
        Me.btnExplorerSearch.TabIndex = 2
        Me.btnExplorerSearch.Text = "Ara"
        '
        'lblExplorerResults
        '
        Me.lblExplorerResults.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.ExplorerSearchPanel.SetColumnSpan(Me.lblExplorerResults, 2)
        Me.lblExplorerResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExplorerResults.Location = New System.Drawing.Point(3, 59)
        Me.lblExplorerResults.Name = "lblExplorerResults"
        Me.lblExplorerResults.Size = New System.Drawing.Size(207, 18)
        Me.lblExplorerResults.TabIndex = 3
        Me.lblExplorerResults.Text = "Tüm yetkili klasörlerde ara"
        '
        'DockPanel4
        '
        Me.DockPanel4.Controls.Add(Me.DockPanel4_Container)
        Me.DockPanel4.Dock = DevExpress.XtraBars.Docking.DockingStyle.Bottom
        Me.DockPanel4.FloatVertical = True
        Me.DockPanel4.ID = New System.Guid("d43eda0d-c50d-40dd-82b8-95fa1226dc9a")
        Me.DockPanel4.Location = New System.Drawing.Point(220, 521)
        Me.DockPanel4.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanel4.Name = "DockPanel4"
        Me.DockPanel4.OriginalSize = New System.Drawing.Size(980, 424)
        Me.DockPanel4.Size = New System.Drawing.Size(1292, 424)
        Me.DockPanel4.Text = "Dosya Bilgileri"
        '
        'DockPanel4_Container
        '
        Me.DockPanel4_Container.Controls.Add(Me.TabPane1)
        Me.DockPanel4_Container.Controls.Add(Me.SeparatorControl1)
        Me.DockPanel4_Container.Controls.Add(Me.StandaloneBarDockControl1)
        Me.DockPanel4_Container.Location = New System.Drawing.Point(3, 32)
        Me.DockPanel4_Container.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanel4_Container.Name = "DockPanel4_Container"
        Me.DockPanel4_Container.Padding = New System.Windows.Forms.Padding(5)
        Me.DockPanel4_Container.Size = New System.Drawing.Size(1286, 389)
        Me.DockPanel4_Container.TabIndex = 0
        '
        'TabPane1
        '
        Me.TabPane1.Controls.Add(Me.TabNavigationPage1)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage3)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage5)
        Me.TabPane1.Controls.Add(Me.TabDocumentReview)
        Me.TabPane1.Controls.Add(Me.TabDocumentDistribution)
        Me.TabPane1.Controls.Add(Me.TabDocumentIdentity)
        Me.TabPane1.Controls.Add(Me.TabNavigationPage2)
        Me.TabPane1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabPane1.Location = New System.Drawing.Point(5, 43)
        Me.TabPane1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabPane1.Name = "TabPane1"
        Me.TabPane1.PageProperties.ShowMode = DevExpress.XtraBars.Navigation.ItemShowMode.ImageAndText
        Me.TabPane1.Pages.AddRange(New DevExpress.XtraBars.Navigation.NavigationPageBase() {Me.TabNavigationPage1, Me.TabNavigationPage3, Me.TabNavigationPage5, Me.TabDocumentIdentity, Me.TabNavigationPage2, Me.TabDocumentDistribution, Me.TabDocumentReview})
        Me.TabPane1.RegularSize = New System.Drawing.Size(1276, 341)
        Me.TabPane1.SelectedPage = Me.TabNavigationPage1
        Me.TabPane1.Size = New System.Drawing.Size(1276, 341)
        Me.TabPane1.TabIndex = 0
        Me.TabPane1.Text = "TabPane1"
        '
        'TabNavigationPage1
        '
        Me.TabNavigationPage1.Caption = "Dosya Bilgileri"
        Me.TabNavigationPage1.Controls.Add(Me.LayoutControl1)
        Me.TabNavigationPage1.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage1.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage1.Margin = New System.Windows.Forms.Padding(1)
        Me.TabNavigationPage1.Name = "TabNavigationPage1"
        Me.TabNavigationPage1.Size = New System.Drawing.Size(1276, 306)
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Controls.Add(Me.txtDocID)
        Me.LayoutControl1.Controls.Add(Me.txtDocName)
        Me.LayoutControl1.Controls.Add(Me.txtDocDesc)
        Me.LayoutControl1.Controls.Add(Me.txtRevizyonNotu)
        Me.LayoutControl1.Controls.Add(Me.txtOA2)
        Me.LayoutControl1.Controls.Add(Me.txtOA3)
        Me.LayoutControl1.Controls.Add(Me.txtOA4)
        Me.LayoutControl1.Controls.Add(Me.txtOA5)
        Me.LayoutControl1.Controls.Add(Me.txtOA6)
        Me.LayoutControl1.Controls.Add(Me.txtOA7)
        Me.LayoutControl1.Controls.Add(Me.txtOA8)
        Me.LayoutControl1.Controls.Add(Me.txtOA9)
        Me.LayoutControl1.Controls.Add(Me.txtOA10)
        Me.LayoutControl1.Controls.Add(Me.txtRevNo)
        Me.LayoutControl1.Controls.Add(Me.txtRevTar)
        Me.LayoutControl1.Controls.Add(Me.txtOA1)
        Me.LayoutControl1.Controls.Add(Me.txtDocBagId)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Nullable(Of System.Drawing.Rectangle)(New System.Drawing.Rectangle(2560, 1047, 1625, 1000))
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(1276, 306)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'txtDocID
        '
        Me.txtDocID.Enabled = False
        Me.txtDocID.Location = New System.Drawing.Point(146, 30)
        Me.txtDocID.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDocID.Name = "txtDocID"
        Me.txtDocID.Properties.ReadOnly = True
        Me.txtDocID.Size = New System.Drawing.Size(96, 22)
        Me.txtDocID.StyleController = Me.LayoutControl1
        Me.txtDocID.TabIndex = 4
        Me.txtDocID.Visible = False
        '
        'txtDocName
        '
        Me.txtDocName.EnterMoveNextControl = True
        Me.txtDocName.Location = New System.Drawing.Point(15, 93)
        Me.txtDocName.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDocName.Name = "txtDocName"
        Me.txtDocName.Size = New System.Drawing.Size(695, 22)
        Me.txtDocName.StyleController = Me.LayoutControl1
        Me.txtDocName.TabIndex = 5
        '
        'txtDocDesc
        '
        Me.txtDocDesc.Location = New System.Drawing.Point(15, 136)
        Me.txtDocDesc.Margin = New System.Windows.Forms.Padding(1)
        Me.txtDocDesc.MaximumSize = New System.Drawing.Size(0, 166)
        Me.txtDocDesc.Name = "txtDocDesc"
        Me.txtDocDesc.Properties.MaxLength = 200
        Me.txtDocDesc.Properties.NullValuePrompt = "Dokümanın genel açıklamasını giriniz."
        Me.txtDocDesc.Size = New System.Drawing.Size(342, 157)
        Me.txtDocDesc.StyleController = Me.LayoutControl1
        Me.txtDocDesc.TabIndex = 6
        '
        'txtRevizyonNotu
        '
        Me.txtRevizyonNotu.Enabled = False
        Me.txtRevizyonNotu.Location = New System.Drawing.Point(365, 136)
        Me.txtRevizyonNotu.Margin = New System.Windows.Forms.Padding(1)
        Me.txtRevizyonNotu.MaximumSize = New System.Drawing.Size(0, 166)
        Me.txtRevizyonNotu.Name = "txtRevizyonNotu"
        Me.txtRevizyonNotu.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.txtRevizyonNotu.Properties.Appearance.Options.UseBackColor = True
        Me.txtRevizyonNotu.Properties.MaxLength = 200
        Me.txtRevizyonNotu.Properties.NullValuePrompt = "Revizyonda yapılan değişikliği giriniz."
        Me.txtRevizyonNotu.Properties.ReadOnly = True
        Me.txtRevizyonNotu.Size = New System.Drawing.Size(345, 157)
        Me.txtRevizyonNotu.StyleController = Me.LayoutControl1
        Me.txtRevizyonNotu.TabIndex = 20
        '
        'txtOA2
        '
        Me.txtOA2.EnterMoveNextControl = True
        Me.txtOA2.Location = New System.Drawing.Point(740, 93)
        Me.txtOA2.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOA2.Name = "txtOA2"
        Me.txtOA2.Properties.MaxLength = 80
        Me.txtOA2.Size = New System.Drawing.Size(255, 22)
        Me.txtOA2.StyleController = Me.LayoutControl1
        Me.txtOA2.TabIndex = 8
        '
        'txtOA3
        '
        Me.txtOA3.EnterMoveNextControl = True
        Me.txtOA3.Location = New System.Drawing.Point(740, 136)
        Me.txtOA3.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOA3.Name = "txtOA3"
        Me.txtOA3.Properties.MaxLength = 80
        Me.txtOA3.Size = New System.Drawing.Size(255, 22)
        Me.txtOA3.StyleController = Me.LayoutControl1
        Me.txtOA3.TabIndex = 9
        '
        'txtOA4
        '
        Me.txtOA4.EnterMoveNextControl = True
        Me.txtOA4.Location = New System.Drawing.Point(740, 179)
        Me.txtOA4.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOA4.Name = "txtOA4"
        Me.txtOA4.Properties.MaxLength = 80
        Me.txtOA4.Size = New System.Drawing.Size(255, 22)
        Me.txtOA4.StyleController = Me.LayoutControl1
        Me.txtOA4.TabIndex = 10
        '
        'txtOA5
        '
        Me.txtOA5.EnterMoveNextControl = True
        Me.txtOA5.Location = New System.Drawing.Point(740, 222)
        Me.txtOA5.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOA5.Name = "txtOA5"
        Me.txtOA5.Properties.MaxLength = 80
        Me.txtOA5.Size = New System.Drawing.Size(255, 22)
        Me.txtOA5.StyleController = Me.LayoutControl1
        Me.txtOA5.TabIndex = 11
        '
        'txtOA6
        '
        Me.txtOA6.EnterMoveNextControl = True
        Me.txtOA6.Location = New System.Drawing.Point(1003, 50)
        Me.txtOA6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtOA6.Name = "txtOA6"
        Me.txtOA6.Properties.MaxLength = 80
        Me.txtOA6.Size = New System.Drawing.Size(258, 22)
        Me.txtOA6.StyleController = Me.LayoutControl1
        Me.txtOA6.TabIndex = 12
        '
        'txtOA7
        '
        Me.txtOA7.EnterMoveNextControl = True
        Me.txtOA7.Location = New System.Drawing.Point(1003, 93)
        Me.txtOA7.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtOA7.Name = "txtOA7"
        Me.txtOA7.Properties.MaxLength = 80
        Me.txtOA7.Size = New System.Drawing.Size(258, 22)
        Me.txtOA7.StyleController = Me.LayoutControl1
        Me.txtOA7.TabIndex = 13
        '
        'txtOA8
        '
        Me.txtOA8.EnterMoveNextControl = True
        Me.txtOA8.Location = New System.Drawing.Point(1003, 136)
        Me.txtOA8.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtOA8.Name = "txtOA8"
        Me.txtOA8.Properties.MaxLength = 80
        Me.txtOA8.Size = New System.Drawing.Size(258, 22)
        Me.txtOA8.StyleController = Me.LayoutControl1
        Me.txtOA8.TabIndex = 14
        '
        'txtOA9
        '
        Me.txtOA9.EnterMoveNextControl = True
        Me.txtOA9.Location = New System.Drawing.Point(1003, 179)
        Me.txtOA9.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtOA9.Name = "txtOA9"
        Me.txtOA9.Properties.MaxLength = 80
        Me.txtOA9.Size = New System.Drawing.Size(258, 22)
        Me.txtOA9.StyleController = Me.LayoutControl1
        Me.txtOA9.TabIndex = 15
        '
        'txtOA10
        '
        Me.txtOA10.EnterMoveNextControl = True
        Me.txtOA10.Location = New System.Drawing.Point(1003, 222)
        Me.txtOA10.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.txtOA10.Name = "txtOA10"
        Me.txtOA10.Properties.MaxLength = 80
        Me.txtOA10.Size = New System.Drawing.Size(258, 22)
        Me.txtOA10.StyleController = Me.LayoutControl1
        Me.txtOA10.TabIndex = 16
        '
        'txtRevNo
        '
        Me.txtRevNo.Enabled = False
        Me.txtRevNo.EnterMoveNextControl = True
        Me.txtRevNo.Location = New System.Drawing.Point(15, 50)
        Me.txtRevNo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRevNo.MenuManager = Me.BarManager1
        Me.txtRevNo.Name = "txtRevNo"
        Me.txtRevNo.Size = New System.Drawing.Size(194, 22)
        Me.txtRevNo.StyleController = Me.LayoutControl1
        Me.txtRevNo.TabIndex = 17
        '
        'txtRevTar
        '
        Me.txtRevTar.EditValue = Nothing
        Me.txtRevTar.EnterMoveNextControl = True
        Me.txtRevTar.Location = New System.Drawing.Point(217, 50)
        Me.txtRevTar.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRevTar.MenuManager = Me.BarManager1
        Me.txtRevTar.Name = "txtRevTar"
        Me.txtRevTar.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtRevTar.Properties.CalendarTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtRevTar.Properties.DisplayFormat.FormatString = "g"
        Me.txtRevTar.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtRevTar.Properties.EditFormat.FormatString = "g"
        Me.txtRevTar.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtRevTar.Properties.MaskSettings.Set("mask", "g")
        Me.txtRevTar.Properties.ReadOnly = True
        Me.txtRevTar.Size = New System.Drawing.Size(285, 22)
        Me.txtRevTar.StyleController = Me.LayoutControl1
        Me.txtRevTar.TabIndex = 18
        '
        'txtOA1
        '
        Me.txtOA1.EnterMoveNextControl = True
        Me.txtOA1.Location = New System.Drawing.Point(740, 50)
        Me.txtOA1.Margin = New System.Windows.Forms.Padding(1)
        Me.txtOA1.Name = "txtOA1"
        Me.txtOA1.Properties.DisplayFormat.FormatString = "d"
        Me.txtOA1.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtOA1.Properties.EditFormat.FormatString = "d"
        Me.txtOA1.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.txtOA1.Properties.MaxLength = 80
        Me.txtOA1.Properties.UseMaskAsDisplayFormat = True
        Me.txtOA1.Size = New System.Drawing.Size(255, 22)
        Me.txtOA1.StyleController = Me.LayoutControl1
        Me.txtOA1.TabIndex = 7
        '
        'txtDocBagId
        '
        Me.txtDocBagId.Location = New System.Drawing.Point(510, 50)
        Me.txtDocBagId.MenuManager = Me.BarManager1
        Me.txtDocBagId.Name = "txtDocBagId"
        Me.txtDocBagId.Properties.ReadOnly = True
        Me.txtDocBagId.Size = New System.Drawing.Size(200, 22)
        Me.txtDocBagId.StyleController = Me.LayoutControl1
        Me.txtDocBagId.TabIndex = 19
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.txtDocID
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.Text = "Kayıt No"
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(50, 20)
        Me.LayoutControlItem1.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'Root
        '
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutGroupDocument, Me.LayoutGroupCustom})
        Me.Root.Name = "Root"
        Me.Root.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.Root.Size = New System.Drawing.Size(1276, 306)
        Me.Root.TextVisible = False
        '
        'LayoutGroupDocument
        '
        Me.LayoutGroupDocument.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem5, Me.LayoutControlItem6, Me.LayoutControlItem2, Me.LayoutControlItem3, Me.LayoutControlRevizyonNotu})
        Me.LayoutGroupDocument.Location = New System.Drawing.Point(0, 0)
        Me.LayoutGroupDocument.Name = "LayoutGroupDocument"
        Me.LayoutGroupDocument.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.LayoutGroupDocument.Size = New System.Drawing.Size(725, 306)
        Me.LayoutGroupDocument.Text = "Doküman Bilgileri"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem4.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem4.Control = Me.txtRevNo
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlItem4.Size = New System.Drawing.Size(202, 43)
        Me.LayoutControlItem4.Text = "Revizyon No"
        Me.LayoutControlItem4.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.txtRevTar
        Me.LayoutControlItem5.Location = New System.Drawing.Point(202, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlItem5.Size = New System.Drawing.Size(293, 43)
        Me.LayoutControlItem5.Text = "Revizyon Tarihi"
        Me.LayoutControlItem5.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.txtDocBagId
        Me.LayoutControlItem6.Location = New System.Drawing.Point(495, 0)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlItem6.Size = New System.Drawing.Size(208, 43)
        Me.LayoutControlItem6.Text = "Bağlantı Kodu"
        Me.LayoutControlItem6.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.Control = Me.txtDocName
        Me.LayoutControlItem2.Location = New System.Drawing.Point(0, 43)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlItem2.Size = New System.Drawing.Size(703, 43)
        Me.LayoutControlItem2.Text = "Doküman Adı"
        Me.LayoutControlItem2.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlItem3.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlItem3.Control = Me.txtDocDesc
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 86)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlItem3.Size = New System.Drawing.Size(350, 178)
        Me.LayoutControlItem3.Text = "Doküman Açıklaması"
        Me.LayoutControlItem3.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutControlRevizyonNotu
        '
        Me.LayoutControlRevizyonNotu.AppearanceItemCaption.Options.UseTextOptions = True
        Me.LayoutControlRevizyonNotu.AppearanceItemCaption.TextOptions.VAlignment = DevExpress.Utils.VertAlignment.Top
        Me.LayoutControlRevizyonNotu.Control = Me.txtRevizyonNotu
        Me.LayoutControlRevizyonNotu.Location = New System.Drawing.Point(350, 86)
        Me.LayoutControlRevizyonNotu.Name = "LayoutControlRevizyonNotu"
        Me.LayoutControlRevizyonNotu.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.LayoutControlRevizyonNotu.Size = New System.Drawing.Size(353, 178)
        Me.LayoutControlRevizyonNotu.Text = "Son Revizyon Notu"
        Me.LayoutControlRevizyonNotu.TextLocation = DevExpress.Utils.Locations.Top
        Me.LayoutControlRevizyonNotu.TextSize = New System.Drawing.Size(95, 13)
        '
        'LayoutGroupCustom
        '
        Me.LayoutGroupCustom.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.lblOA1, Me.lblOA2, Me.lblOA3, Me.lblOA4, Me.lblOA5, Me.lblOA6, Me.lblOA7, Me.lblOA8, Me.lblOA9, Me.lblOA10, Me.EmptySpaceItem3})
        Me.LayoutGroupCustom.Location = New System.Drawing.Point(725, 0)
        Me.LayoutGroupCustom.Name = "LayoutGroupCustom"
        Me.LayoutGroupCustom.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.LayoutGroupCustom.Size = New System.Drawing.Size(551, 306)
        Me.LayoutGroupCustom.Text = "Özel Kodlar"
        '
        'lblOA1
        '
        Me.lblOA1.Control = Me.txtOA1
        Me.lblOA1.Location = New System.Drawing.Point(0, 0)
        Me.lblOA1.Name = "lblOA1"
        Me.lblOA1.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA1.Size = New System.Drawing.Size(263, 43)
        Me.lblOA1.Text = "Özel Kod 1"
        Me.lblOA1.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA1.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA2
        '
        Me.lblOA2.Control = Me.txtOA2
        Me.lblOA2.Location = New System.Drawing.Point(0, 43)
        Me.lblOA2.Name = "lblOA2"
        Me.lblOA2.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA2.Size = New System.Drawing.Size(263, 43)
        Me.lblOA2.Text = "Özel Kod 2"
        Me.lblOA2.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA2.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA3
        '
        Me.lblOA3.Control = Me.txtOA3
        Me.lblOA3.Location = New System.Drawing.Point(0, 86)
        Me.lblOA3.Name = "lblOA3"
        Me.lblOA3.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA3.Size = New System.Drawing.Size(263, 43)
        Me.lblOA3.Text = "Özel Kod 3"
        Me.lblOA3.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA3.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA4
        '
        Me.lblOA4.Control = Me.txtOA4
        Me.lblOA4.Location = New System.Drawing.Point(0, 129)
        Me.lblOA4.Name = "lblOA4"
        Me.lblOA4.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA4.Size = New System.Drawing.Size(263, 43)
        Me.lblOA4.Text = "Özel Kod 4"
        Me.lblOA4.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA4.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA5
        '
        Me.lblOA5.Control = Me.txtOA5
        Me.lblOA5.Location = New System.Drawing.Point(0, 172)
        Me.lblOA5.Name = "lblOA5"
        Me.lblOA5.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA5.Size = New System.Drawing.Size(263, 43)
        Me.lblOA5.Text = "Özel Kod 5"
        Me.lblOA5.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA5.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA6
        '
        Me.lblOA6.Control = Me.txtOA6
        Me.lblOA6.Location = New System.Drawing.Point(263, 0)
        Me.lblOA6.Name = "lblOA6"
        Me.lblOA6.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA6.Size = New System.Drawing.Size(266, 43)
        Me.lblOA6.Text = "Özel Kod 6"
        Me.lblOA6.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA6.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA7
        '
        Me.lblOA7.Control = Me.txtOA7
        Me.lblOA7.Location = New System.Drawing.Point(263, 43)
        Me.lblOA7.Name = "lblOA7"
        Me.lblOA7.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA7.Size = New System.Drawing.Size(266, 43)
        Me.lblOA7.Text = "Özel Kod 7"
        Me.lblOA7.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA7.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA8
        '
        Me.lblOA8.Control = Me.txtOA8
        Me.lblOA8.Location = New System.Drawing.Point(263, 86)
        Me.lblOA8.Name = "lblOA8"
        Me.lblOA8.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA8.Size = New System.Drawing.Size(266, 43)
        Me.lblOA8.Text = "Özel Kod 8"
        Me.lblOA8.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA8.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA9
        '
        Me.lblOA9.Control = Me.txtOA9
        Me.lblOA9.Location = New System.Drawing.Point(263, 129)
        Me.lblOA9.Name = "lblOA9"
        Me.lblOA9.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA9.Size = New System.Drawing.Size(266, 43)
        Me.lblOA9.Text = "Özel Kod 9"
        Me.lblOA9.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA9.TextSize = New System.Drawing.Size(95, 13)
        '
        'lblOA10
        '
        Me.lblOA10.Control = Me.txtOA10
        Me.lblOA10.Location = New System.Drawing.Point(263, 172)
        Me.lblOA10.Name = "lblOA10"
        Me.lblOA10.Padding = New DevExpress.XtraLayout.Utils.Padding(4, 4, 2, 2)
        Me.lblOA10.Size = New System.Drawing.Size(266, 43)
        Me.lblOA10.Text = "Özel Kod 10"
        Me.lblOA10.TextLocation = DevExpress.Utils.Locations.Top
        Me.lblOA10.TextSize = New System.Drawing.Size(95, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 215)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(529, 49)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        '
        'TabNavigationPage3
        '
        Me.TabNavigationPage3.Caption = "Revizyon Bilgileri"
        Me.TabNavigationPage3.Controls.Add(Me.GridControl3)
        Me.TabNavigationPage3.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage3.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage3.Margin = New System.Windows.Forms.Padding(1)
        Me.TabNavigationPage3.Name = "TabNavigationPage3"
        Me.TabNavigationPage3.Size = New System.Drawing.Size(1276, 306)
        '
        'GridControl3
        '
        Me.GridControl3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl3.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(1)
        Me.GridControl3.Location = New System.Drawing.Point(0, 0)
        Me.GridControl3.MainView = Me.GridView3
        Me.GridControl3.Margin = New System.Windows.Forms.Padding(1)
        Me.GridControl3.Name = "GridControl3"
        Me.GridControl3.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageEdit2, Me.RepositoryItemPictureEdit2})
        Me.GridControl3.Size = New System.Drawing.Size(1276, 306)
        Me.GridControl3.TabIndex = 1
        Me.GridControl3.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView3})
        '
        'GridView3
        '
        Me.GridView3.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView3.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView3.ColumnPanelRowHeight = 30
        Me.GridView3.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn11, Me.GridColumn41, Me.GridColumn12, Me.GridColumn13, Me.GridColumn14, Me.GridColumn25, Me.GridColumn26, Me.GridColumn27, Me.GridColumn28, Me.GridColumn29, Me.GridColumn30, Me.GridColumn31, Me.GridColumn32, Me.GridColumn33, Me.GridColumn34, Me.GridColumn35, Me.GridColumn36, Me.GridColumn37, Me.ColumnRevisionStatus, Me.ColumnRevisionAuthor, Me.ColumnRevisionReason, Me.ColumnRevisionApprover, Me.ColumnRevisionApprovedAt, Me.ColumnRevisionEffectiveAt, Me.ColumnRevisionCreator, Me.ColumnRevisionHash})
        Me.GridView3.DetailHeight = 191
        Me.GridView3.FooterPanelHeight = 0
        Me.GridView3.GridControl = Me.GridControl3
        Me.GridView3.GroupRowHeight = 0
        Me.GridView3.LevelIndent = 0
        Me.GridView3.Name = "GridView3"
        Me.GridView3.OptionsBehavior.Editable = False
        Me.GridView3.OptionsBehavior.UnboundColumnExpressionEditorMode = DevExpress.XtraEditors.ExpressionEditorMode.AutoComplete
        Me.GridView3.OptionsEditForm.PopupEditFormWidth = 1067
        Me.GridView3.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView3.OptionsView.RowAutoHeight = True
        Me.GridView3.OptionsView.ShowAutoFilterRow = True
        Me.GridView3.OptionsView.ShowFooter = True
        Me.GridView3.OptionsView.ShowGroupPanel = False
        Me.GridView3.OptionsView.ShowIndicator = False
        Me.GridView3.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView3.PreviewFieldName = "DOCDESCRIPTION"
        Me.GridView3.PreviewIndent = 0
        Me.GridView3.ViewCaptionHeight = 0
        '
        'GridColumn11
        '
        Me.GridColumn11.Caption = "Doküman Adı"
        Me.GridColumn11.FieldName = "DOCCAPTION"
        Me.GridColumn11.MinWidth = 25
        Me.GridColumn11.Name = "GridColumn11"
        Me.GridColumn11.OptionsFilter.AutoFilterCondition = DevExpress.XtraGrid.Columns.AutoFilterCondition.[Like]
        Me.GridColumn11.Width = 260
        '
        'GridColumn41
        '
        Me.GridColumn41.Caption = "Revizyon No"
        Me.GridColumn41.FieldName = "REVNO"
        Me.GridColumn41.MinWidth = 25
        Me.GridColumn41.Name = "GridColumn41"
        Me.GridColumn41.Visible = True
        Me.GridColumn41.VisibleIndex = 0
        Me.GridColumn41.Width = 109
        '
        'GridColumn12
        '
        Me.GridColumn12.Caption = "Uzantı"
        Me.GridColumn12.FieldName = "DOCEXTENSION"
        Me.GridColumn12.MinWidth = 25
        Me.GridColumn12.Name = "GridColumn12"
        Me.GridColumn12.Width = 99
        '
        'GridColumn13
        '
        Me.GridColumn13.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn13.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn13.Caption = "Boyut"
        Me.GridColumn13.DisplayFormat.FormatString = "### ### ##0.00 KB"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "DOCSIZE2"
        Me.GridColumn13.MinWidth = 25
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.Width = 95
        '
        'GridColumn14
        '
        Me.GridColumn14.Caption = "Revizyon Tarihi"
        Me.GridColumn14.FieldName = "REVTAR"
        Me.GridColumn14.MinWidth = 25
        Me.GridColumn14.Name = "GridColumn14"
        Me.GridColumn14.Visible = True
        Me.GridColumn14.VisibleIndex = 2
        Me.GridColumn14.Width = 148
        '
        'GridColumn25
        '
        Me.GridColumn25.Caption = "Değiştirme Tarihi"
        Me.GridColumn25.FieldName = "DOCUPDATEDATE"
        Me.GridColumn25.MinWidth = 25
        Me.GridColumn25.Name = "GridColumn25"
        Me.GridColumn25.Width = 151
        '
        'GridColumn26
        '
        Me.GridColumn26.Caption = "Özel Kod 1"
        Me.GridColumn26.FieldName = "DOCPRIVATE1"
        Me.GridColumn26.Name = "GridColumn26"
        Me.GridColumn26.Tag = "1"
        '
        'GridColumn27
        '
        Me.GridColumn27.Caption = "Özel Kod 2"
        Me.GridColumn27.FieldName = "DOCPRIVATE2"
        Me.GridColumn27.Name = "GridColumn27"
        Me.GridColumn27.Tag = "2"
        '
        'GridColumn28
        '
        Me.GridColumn28.Caption = "Özel Kod 3"
        Me.GridColumn28.FieldName = "DOCPRIVATE3"
        Me.GridColumn28.Name = "GridColumn28"
        Me.GridColumn28.Tag = "3"
        '
        'GridColumn29
        '
        Me.GridColumn29.Caption = "Özel Kod 4"
        Me.GridColumn29.FieldName = "DOCPRIVATE4"
        Me.GridColumn29.Name = "GridColumn29"
        Me.GridColumn29.Tag = "4"
        '
        'GridColumn30
        '
        Me.GridColumn30.Caption = "Özel Kod 5"
        Me.GridColumn30.FieldName = "DOCPRIVATE5"
        Me.GridColumn30.Name = "GridColumn30"
        Me.GridColumn30.Tag = "5"
        '
        'GridColumn31
        '
        Me.GridColumn31.Caption = "Özel Kod 6"
        Me.GridColumn31.FieldName = "DOCPRIVATE6"
        Me.GridColumn31.Name = "GridColumn31"
        Me.GridColumn31.Tag = "6"
        '
        'GridColumn32
        '
        Me.GridColumn32.Caption = "Özel Kod 7"
        Me.GridColumn32.FieldName = "DOCPRIVATE7"
        Me.GridColumn32.Name = "GridColumn32"
        Me.GridColumn32.Tag = "7"
        '
        'GridColumn33
        '
        Me.GridColumn33.Caption = "Özel Kod 8"
        Me.GridColumn33.FieldName = "DOCPRIVATE8"
        Me.GridColumn33.Name = "GridColumn33"
        Me.GridColumn33.Tag = "8"
        '
        'GridColumn34
        '
        Me.GridColumn34.Caption = "Özel Kod 9"
        Me.GridColumn34.FieldName = "DOCPRIVATE9"
        Me.GridColumn34.Name = "GridColumn34"
        Me.GridColumn34.Tag = "9"
        '
        'GridColumn35
        '
        Me.GridColumn35.Caption = "Özel Kod 10"
        Me.GridColumn35.FieldName = "DOCPRIVATE10"
        Me.GridColumn35.Name = "GridColumn35"
        Me.GridColumn35.Tag = "10"
        '
        'GridColumn36
        '
        Me.GridColumn36.Caption = "Açıklama"
        Me.GridColumn36.FieldName = "DOCDESCRIPTION"
        Me.GridColumn36.MinWidth = 27
        Me.GridColumn36.Name = "GridColumn36"
        Me.GridColumn36.Visible = True
        Me.GridColumn36.VisibleIndex = 8
        Me.GridColumn36.Width = 100
        '
        'GridColumn37
        '
        Me.GridColumn37.ColumnEdit = Me.RepositoryItemPictureEdit2
        Me.GridColumn37.FieldName = "resim"
        Me.GridColumn37.Name = "GridColumn37"
        Me.GridColumn37.OptionsColumn.AllowEdit = False
        Me.GridColumn37.OptionsColumn.AllowFocus = False
        Me.GridColumn37.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn37.OptionsColumn.AllowIncrementalSearch = False
        Me.GridColumn37.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn37.OptionsColumn.AllowMove = False
        Me.GridColumn37.OptionsColumn.AllowSize = False
        Me.GridColumn37.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn37.OptionsColumn.ShowCaption = False
        Me.GridColumn37.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn37.OptionsColumn.ShowInExpressionEditor = False
        Me.GridColumn37.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn37.OptionsFilter.AllowFilter = False
        Me.GridColumn37.Visible = True
        Me.GridColumn37.VisibleIndex = 1
        Me.GridColumn37.Width = 44
        '
        'RepositoryItemPictureEdit2
        '
        Me.RepositoryItemPictureEdit2.Name = "RepositoryItemPictureEdit2"
        Me.RepositoryItemPictureEdit2.ReadOnly = True
        Me.RepositoryItemPictureEdit2.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'RepositoryItemImageEdit2
        '
        Me.RepositoryItemImageEdit2.AutoHeight = False
        Me.RepositoryItemImageEdit2.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit2.Name = "RepositoryItemImageEdit2"
        Me.RepositoryItemImageEdit2.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'TabNavigationPage5
        '
        Me.TabNavigationPage5.Caption = "Aktiviteler"
        Me.TabNavigationPage5.Controls.Add(Me.GridControl2)
        Me.TabNavigationPage5.Controls.Add(Me.PanelControl1)
        Me.TabNavigationPage5.ImageOptions.Image = CType(resources.GetObject("TabNavigationPage5.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPage5.Margin = New System.Windows.Forms.Padding(1)
        Me.TabNavigationPage5.Name = "TabNavigationPage5"
        Me.TabNavigationPage5.Size = New System.Drawing.Size(1276, 306)
        '
        'GridControl2
        '
        Me.GridControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl2.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(5, 6, 5, 6)
        Me.GridControl2.Location = New System.Drawing.Point(0, 64)
        Me.GridControl2.MainView = Me.GridView2
        Me.GridControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.GridControl2.Name = "GridControl2"
        Me.GridControl2.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.secAktTipi, Me.secKullanici})
        Me.GridControl2.Size = New System.Drawing.Size(1276, 242)
        Me.GridControl2.TabIndex = 1
        Me.GridControl2.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView2})
        '
        'GridView2
        '
        Me.GridView2.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView2.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView2.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn6, Me.GridColumn7, Me.GridColumn8, Me.GridColumn9, Me.ColumnActivityRevision, Me.ColumnActivityCode})
        Me.GridView2.DetailHeight = 485
        Me.GridView2.GridControl = Me.GridControl2
        Me.GridView2.LevelIndent = 0
        Me.GridView2.Name = "GridView2"
        Me.GridView2.OptionsBehavior.Editable = False
        Me.GridView2.OptionsEditForm.PopupEditFormWidth = 1067
        Me.GridView2.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView2.OptionsView.ShowAutoFilterRow = True
        Me.GridView2.OptionsView.ShowFooter = True
        Me.GridView2.OptionsView.ShowGroupPanel = False
        Me.GridView2.OptionsView.ShowIndicator = False
        Me.GridView2.PreviewIndent = 0
        Me.GridView2.VertScrollVisibility = DevExpress.XtraGrid.Views.Base.ScrollVisibility.Always
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Tarih"
        Me.GridColumn6.DisplayFormat.FormatString = "g"
        Me.GridColumn6.DisplayFormat.FormatType = DevExpress.Utils.FormatType.DateTime
        Me.GridColumn6.FieldName = "DOCAKTILKTAR"
        Me.GridColumn6.MinWidth = 27
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Max, "DOCAKTILKTAR", "{0:g}")})
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 0
        Me.GridColumn6.Width = 179
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Aktivite Tipi"
        Me.GridColumn7.FieldName = "DOCAKTTIPI"
        Me.GridColumn7.MinWidth = 27
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "DOCAKTTIPI", "{0}")})
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 1
        Me.GridColumn7.Width = 100
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "Aktivite Notu"
        Me.GridColumn8.FieldName = "DOCAKTACIKLAMA"
        Me.GridColumn8.MinWidth = 27
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 3
        Me.GridColumn8.Width = 431
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "Kullanıcı"
        Me.GridColumn9.ColumnEdit = Me.secKullanici
        Me.GridColumn9.FieldName = "DOCAKTILKKULKOD"
        Me.GridColumn9.MinWidth = 27
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 5
        Me.GridColumn9.Width = 188
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Name5", 27, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Name6", 27, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.secKullanici.Name = "secKullanici"
        '
        'ColumnActivityRevision
        '
        Me.ColumnActivityRevision.Caption = "Revizyon No"
        Me.ColumnActivityRevision.FieldName = "DOCAKTREVNO"
        Me.ColumnActivityRevision.Name = "ColumnActivityRevision"
        Me.ColumnActivityRevision.Visible = True
        Me.ColumnActivityRevision.VisibleIndex = 2
        Me.ColumnActivityRevision.Width = 85
        '
        'ColumnActivityCode
        '
        Me.ColumnActivityCode.Caption = "İşlem"
        Me.ColumnActivityCode.FieldName = "ACTIONNAME"
        Me.ColumnActivityCode.Name = "ColumnActivityCode"
        Me.ColumnActivityCode.Visible = True
        Me.ColumnActivityCode.VisibleIndex = 4
        Me.ColumnActivityCode.Width = 125
        '
        'secAktTipi
        '
        Me.secAktTipi.AutoHeight = False
        Me.secAktTipi.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secAktTipi.Name = "secAktTipi"
        '
        'PanelControl1
        '
        Me.PanelControl1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.PanelControl1.Controls.Add(Me.SimpleButton2)
        Me.PanelControl1.Controls.Add(Me.SimpleButton1)
        Me.PanelControl1.Controls.Add(Me.SeparatorControl2)
        Me.PanelControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.PanelControl1.Location = New System.Drawing.Point(0, 0)
        Me.PanelControl1.Margin = New System.Windows.Forms.Padding(4)
        Me.PanelControl1.Name = "PanelControl1"
        Me.PanelControl1.Size = New System.Drawing.Size(1276, 64)
        Me.PanelControl1.TabIndex = 2
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SimpleButton2.ImageOptions.Image = CType(resources.GetObject("SimpleButton2.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton2.Location = New System.Drawing.Point(128, 10)
        Me.SimpleButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(144, 37)
        Me.SimpleButton2.TabIndex = 2
        Me.SimpleButton2.Text = "Yeni Aktivite"
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SimpleButton1.ImageOptions.Image = CType(resources.GetObject("SimpleButton1.ImageOptions.Image"), System.Drawing.Image)
        Me.SimpleButton1.Location = New System.Drawing.Point(4, 10)
        Me.SimpleButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(116, 37)
        Me.SimpleButton1.TabIndex = 2
        Me.SimpleButton1.Text = "Düzenle"
        '
        'SeparatorControl2
        '
        Me.SeparatorControl2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SeparatorControl2.LineColor = System.Drawing.Color.Navy
        Me.SeparatorControl2.Location = New System.Drawing.Point(4, 44)
        Me.SeparatorControl2.Margin = New System.Windows.Forms.Padding(4)
        Me.SeparatorControl2.Name = "SeparatorControl2"
        Me.SeparatorControl2.Padding = New System.Windows.Forms.Padding(0)
        Me.SeparatorControl2.Size = New System.Drawing.Size(1263, 12)
        Me.SeparatorControl2.TabIndex = 0
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.SeparatorControl1.Location = New System.Drawing.Point(5, 35)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Padding = New System.Windows.Forms.Padding(0)
        Me.SeparatorControl1.Size = New System.Drawing.Size(1276, 8)
        Me.SeparatorControl1.TabIndex = 2
        '
        'DockPanelDosyaGezgini
        '
        Me.DockPanelDosyaGezgini.Controls.Add(Me.DockPanel2_Container)
        CustomHeaderButtonImageOptions1.Image = CType(resources.GetObject("CustomHeaderButtonImageOptions1.Image"), System.Drawing.Image)
        CustomHeaderButtonImageOptions2.Image = CType(resources.GetObject("CustomHeaderButtonImageOptions2.Image"), System.Drawing.Image)
        CustomHeaderButtonImageOptions3.Image = CType(resources.GetObject("CustomHeaderButtonImageOptions3.Image"), System.Drawing.Image)
        CustomHeaderButtonImageOptions4.Image = CType(resources.GetObject("CustomHeaderButtonImageOptions4.Image"), System.Drawing.Image)
        Me.DockPanelDosyaGezgini.CustomHeaderButtons.AddRange(New DevExpress.XtraBars.Docking2010.IButton() {New DevExpress.XtraBars.Docking.CustomHeaderButton("Önizleme", True, CustomHeaderButtonImageOptions1, DevExpress.XtraBars.Docking2010.ButtonStyle.DefaultButton, "Seçili dosyayı önizle", -1, True, Nothing, True, False, True, SerializableAppearanceObject1, Nothing, 3), New DevExpress.XtraBars.Docking.CustomHeaderButton("Açıklama Satırını Göster/Gizle", True, CustomHeaderButtonImageOptions2, DevExpress.XtraBars.Docking2010.ButtonStyle.DefaultButton, "", -1, True, Nothing, True, True, True, SerializableAppearanceObject2, Nothing, 0), New DevExpress.XtraBars.Docking.CustomHeaderButton("Dışa Ver", True, CustomHeaderButtonImageOptions3, DevExpress.XtraBars.Docking2010.ButtonStyle.DefaultButton, "", -1, True, Nothing, True, False, True, SerializableAppearanceObject3, Nothing, 1), New DevExpress.XtraBars.Docking.CustomHeaderButton("Aç", True, CustomHeaderButtonImageOptions4, DevExpress.XtraBars.Docking2010.ButtonStyle.DefaultButton, "", -1, True, Nothing, True, False, True, SerializableAppearanceObject4, Nothing, 2)})
        Me.DockPanelDosyaGezgini.Dock = DevExpress.XtraBars.Docking.DockingStyle.Fill
        Me.DockPanelDosyaGezgini.ID = New System.Guid("cd84a924-23d2-4c86-b5cf-e0181e9d7307")
        Me.DockPanelDosyaGezgini.ImageOptions.Image = CType(resources.GetObject("DockPanelDosyaGezgini.ImageOptions.Image"), System.Drawing.Image)
        Me.DockPanelDosyaGezgini.Location = New System.Drawing.Point(220, 29)
        Me.DockPanelDosyaGezgini.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanelDosyaGezgini.Name = "DockPanelDosyaGezgini"
        Me.DockPanelDosyaGezgini.OriginalSize = New System.Drawing.Size(1294, 200)
        Me.DockPanelDosyaGezgini.Size = New System.Drawing.Size(1292, 492)
        Me.DockPanelDosyaGezgini.Text = "Dosya Gezgini "
        '
        'DockPanel2_Container
        '
        Me.DockPanel2_Container.Controls.Add(Me.GridControl1)
        Me.DockPanel2_Container.Location = New System.Drawing.Point(3, 32)
        Me.DockPanel2_Container.Margin = New System.Windows.Forms.Padding(1)
        Me.DockPanel2_Container.Name = "DockPanel2_Container"
        Me.DockPanel2_Container.Size = New System.Drawing.Size(1286, 457)
        Me.DockPanel2_Container.TabIndex = 0
        '
        'GridControl1
        '
        Me.GridControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(1)
        Me.GridControl1.Location = New System.Drawing.Point(0, 0)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(1)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemImageEdit1, Me.RepositoryItemPictureEdit1})
        Me.GridControl1.Size = New System.Drawing.Size(1286, 457)
        Me.GridControl1.TabIndex = 0
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.ColumnPanelRowHeight = 30
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn38, Me.GridColumn39, Me.GridColumn40, Me.GridColumn2, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn15, Me.GridColumn16, Me.GridColumn17, Me.GridColumn18, Me.GridColumn19, Me.GridColumn20, Me.GridColumn21, Me.GridColumn22, Me.GridColumn23, Me.GridColumn24, Me.colDesc, Me.GridColumn10, Me.ColumnDocumentCode, Me.ColumnDocumentType, Me.ColumnDocumentDepartment, Me.ColumnDocumentOwner, Me.ColumnDocumentApproval, Me.ColumnWorkingRevision, Me.ColumnNextReview})
        Me.GridView1.DetailHeight = 191
        Me.GridView1.FooterPanelHeight = 0
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.GroupRowHeight = 0
        Me.GridView1.LevelIndent = 0
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsBehavior.Editable = False
        Me.GridView1.OptionsBehavior.UnboundColumnExpressionEditorMode = DevExpress.XtraEditors.ExpressionEditorMode.AutoComplete
        Me.GridView1.OptionsEditForm.PopupEditFormWidth = 1067
        Me.GridView1.OptionsView.ColumnHeaderAutoHeight = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.OptionsView.RowAutoHeight = True
        Me.GridView1.OptionsView.ShowAutoFilterRow = True
        Me.GridView1.OptionsView.ShowFooter = True
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.OptionsView.ShowPreview = True
        Me.GridView1.OptionsView.ShowPreviewRowLines = DevExpress.Utils.DefaultBoolean.[True]
        Me.GridView1.PreviewFieldName = "DOCDESCRIPTION"
        Me.GridView1.PreviewIndent = 0
        Me.GridView1.ViewCaptionHeight = 0
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Doküman Adı"
        Me.GridColumn1.FieldName = "DOCCAPTION"
        Me.GridColumn1.MinWidth = 25
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 2
        Me.GridColumn1.Width = 327
        '
        'GridColumn38
        '
        Me.GridColumn38.Caption = "Revizyon No"
        Me.GridColumn38.FieldName = "REVNO"
        Me.GridColumn38.MinWidth = 25
        Me.GridColumn38.Name = "GridColumn38"
        Me.GridColumn38.Visible = True
        Me.GridColumn38.VisibleIndex = 6
        Me.GridColumn38.Width = 109
        '
        'GridColumn39
        '
        Me.GridColumn39.Caption = "Revizyon Tarihi"
        Me.GridColumn39.FieldName = "REVTAR"
        Me.GridColumn39.MinWidth = 25
        Me.GridColumn39.Name = "GridColumn39"
        Me.GridColumn39.Visible = True
        Me.GridColumn39.VisibleIndex = 3
        Me.GridColumn39.Width = 157
        '
        'GridColumn40
        '
        Me.GridColumn40.Caption = "Durum"
        Me.GridColumn40.FieldName = "DURUM"
        Me.GridColumn40.MinWidth = 25
        Me.GridColumn40.Name = "GridColumn40"
        Me.GridColumn40.Visible = True
        Me.GridColumn40.VisibleIndex = 7
        Me.GridColumn40.Width = 187
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "Uzantı"
        Me.GridColumn2.FieldName = "DOCEXTENSION"
        Me.GridColumn2.MinWidth = 25
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.Width = 81
        '
        'GridColumn3
        '
        Me.GridColumn3.AppearanceCell.Options.UseTextOptions = True
        Me.GridColumn3.AppearanceCell.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.GridColumn3.Caption = "Boyut"
        Me.GridColumn3.DisplayFormat.FormatString = "### ### ##0.00 KB"
        Me.GridColumn3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn3.FieldName = "DOCSIZE2"
        Me.GridColumn3.MinWidth = 25
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.Width = 95
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Oluşturma Tarihi"
        Me.GridColumn4.FieldName = "DOCCREATEDATE"
        Me.GridColumn4.MinWidth = 25
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.Width = 148
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Değiştirme Tarihi"
        Me.GridColumn5.FieldName = "DOCUPDATEDATE"
        Me.GridColumn5.MinWidth = 25
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.Width = 151
        '
        'GridColumn15
        '
        Me.GridColumn15.Caption = "Özel Kod 1"
        Me.GridColumn15.FieldName = "DOCPRIVATE1"
        Me.GridColumn15.Name = "GridColumn15"
        Me.GridColumn15.Tag = "1"
        Me.GridColumn15.Visible = True
        Me.GridColumn15.VisibleIndex = 12
        '
        'GridColumn16
        '
        Me.GridColumn16.Caption = "Özel Kod 2"
        Me.GridColumn16.FieldName = "DOCPRIVATE2"
        Me.GridColumn16.Name = "GridColumn16"
        Me.GridColumn16.Tag = "2"
        Me.GridColumn16.Visible = True
        Me.GridColumn16.VisibleIndex = 13
        '
        'GridColumn17
        '
        Me.GridColumn17.Caption = "Özel Kod 3"
        Me.GridColumn17.FieldName = "DOCPRIVATE3"
        Me.GridColumn17.Name = "GridColumn17"
        Me.GridColumn17.Tag = "3"
        Me.GridColumn17.Visible = True
        Me.GridColumn17.VisibleIndex = 14
        '
        'GridColumn18
        '
        Me.GridColumn18.Caption = "Özel Kod 4"
        Me.GridColumn18.FieldName = "DOCPRIVATE4"
        Me.GridColumn18.Name = "GridColumn18"
        Me.GridColumn18.Tag = "4"
        '
        'GridColumn19
        '
        Me.GridColumn19.Caption = "Özel Kod 5"
        Me.GridColumn19.FieldName = "DOCPRIVATE5"
        Me.GridColumn19.Name = "GridColumn19"
        Me.GridColumn19.Tag = "5"
        '
        'GridColumn20
        '
        Me.GridColumn20.Caption = "Özel Kod 6"
        Me.GridColumn20.FieldName = "DOCPRIVATE6"
        Me.GridColumn20.Name = "GridColumn20"
        Me.GridColumn20.Tag = "6"
        '
        'GridColumn21
        '
        Me.GridColumn21.Caption = "Özel Kod 7"
        Me.GridColumn21.FieldName = "DOCPRIVATE7"
        Me.GridColumn21.Name = "GridColumn21"
        Me.GridColumn21.Tag = "7"
        '
        'GridColumn22
        '
        Me.GridColumn22.Caption = "Özel Kod 8"
        Me.GridColumn22.FieldName = "DOCPRIVATE8"
        Me.GridColumn22.Name = "GridColumn22"
        Me.GridColumn22.Tag = "8"
        '
        'GridColumn23
        '
        Me.GridColumn23.Caption = "Özel Kod 9"
        Me.GridColumn23.FieldName = "DOCPRIVATE9"
        Me.GridColumn23.Name = "GridColumn23"
        Me.GridColumn23.Tag = "9"
        '
        'GridColumn24
        '
        Me.GridColumn24.Caption = "Özel Kod 10"
        Me.GridColumn24.FieldName = "DOCPRIVATE10"
        Me.GridColumn24.Name = "GridColumn24"
        Me.GridColumn24.Tag = "10"
        '
        'colDesc
        '
        Me.colDesc.Caption = "Açıklama"
        Me.colDesc.FieldName = "DOCDESCRIPTION"
        Me.colDesc.MinWidth = 27
        Me.colDesc.Name = "colDesc"
        Me.colDesc.Width = 100
        '
        'GridColumn10
        '
        Me.GridColumn10.ColumnEdit = Me.RepositoryItemPictureEdit1
        Me.GridColumn10.FieldName = "resim"
        Me.GridColumn10.Name = "GridColumn10"
        Me.GridColumn10.OptionsColumn.AllowEdit = False
        Me.GridColumn10.OptionsColumn.AllowFocus = False
        Me.GridColumn10.OptionsColumn.AllowGroup = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.OptionsColumn.AllowIncrementalSearch = False
        Me.GridColumn10.OptionsColumn.AllowMerge = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.OptionsColumn.AllowMove = False
        Me.GridColumn10.OptionsColumn.AllowSize = False
        Me.GridColumn10.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.GridColumn10.OptionsColumn.ShowCaption = False
        Me.GridColumn10.OptionsColumn.ShowInCustomizationForm = False
        Me.GridColumn10.OptionsColumn.ShowInExpressionEditor = False
        Me.GridColumn10.OptionsFilter.AllowAutoFilter = False
        Me.GridColumn10.OptionsFilter.AllowFilter = False
        Me.GridColumn10.Visible = True
        Me.GridColumn10.VisibleIndex = 0
        Me.GridColumn10.Width = 57
        '
        'RepositoryItemPictureEdit1
        '
        Me.RepositoryItemPictureEdit1.Name = "RepositoryItemPictureEdit1"
        Me.RepositoryItemPictureEdit1.ReadOnly = True
        Me.RepositoryItemPictureEdit1.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'RepositoryItemImageEdit1
        '
        Me.RepositoryItemImageEdit1.AutoHeight = False
        Me.RepositoryItemImageEdit1.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.RepositoryItemImageEdit1.Name = "RepositoryItemImageEdit1"
        Me.RepositoryItemImageEdit1.SizeMode = DevExpress.XtraEditors.Controls.PictureSizeMode.Squeeze
        '
        'TabNavigationPagePreview
        '
        Me.TabNavigationPagePreview.Caption = "Önizleme"
        Me.TabNavigationPagePreview.ImageOptions.Image = CType(resources.GetObject("TabNavigationPagePreview.ImageOptions.Image"), System.Drawing.Image)
        Me.TabNavigationPagePreview.Name = "TabNavigationPagePreview"
        Me.TabNavigationPagePreview.Size = New System.Drawing.Size(964, 260)
        '
        'UserObredexPreview2
        '
        Me.UserObredexPreview2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UserObredexPreview2.Location = New System.Drawing.Point(0, 0)
        Me.UserObredexPreview2.Margin = New System.Windows.Forms.Padding(1)
        Me.UserObredexPreview2.Name = "UserObredexPreview2"
        Me.UserObredexPreview2.Path = Nothing
        Me.UserObredexPreview2.Size = New System.Drawing.Size(964, 260)
        Me.UserObredexPreview2.TabIndex = 0
        '
        'TabNavigationPage2
        '
        Me.TabNavigationPage2.Caption = "Bağlı Dokümanlar"
        Me.TabNavigationPage2.Controls.Add(Me.GridLinkedDocuments)
        Me.TabNavigationPage2.Controls.Add(Me.PanelLinks)
        Me.TabNavigationPage2.Margin = New System.Windows.Forms.Padding(1)
        Me.TabNavigationPage2.Name = "TabNavigationPage2"
        Me.TabNavigationPage2.Size = New System.Drawing.Size(1276, 306)
        '
        'LabelControl1
        '
        Me.LabelControl1.Location = New System.Drawing.Point(0, 0)
        Me.LabelControl1.Name = "LabelControl1"
        Me.LabelControl1.Size = New System.Drawing.Size(75, 14)
        Me.LabelControl1.TabIndex = 0
        '
        'PopupMenu1
        '
        Me.PopupMenu1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonRevizyonaAl), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem5), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem4), New DevExpress.XtraBars.LinkPersistInfo(Me.BarSubItem1), New DevExpress.XtraBars.LinkPersistInfo(Me.BarButtonItem11)})
        Me.PopupMenu1.Manager = Me.BarManager1
        Me.PopupMenu1.Name = "PopupMenu1"
        '
        'FrmDocument
        '
        Me.Appearance.Options.UseFont = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1512, 945)
        Me.Controls.Add(Me.DockPanelDosyaGezgini)
        Me.Controls.Add(Me.DockPanel4)
        Me.Controls.Add(Me.DockPanel1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmDocument.IconOptions.Image"), System.Drawing.Image)
        Me.Margin = New System.Windows.Forms.Padding(1)
        Me.Name = "FrmDocument"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Doküman Yönetimi"
        Me.TabDocumentIdentity.ResumeLayout(False)
        CType(Me.LayoutIdentity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutIdentity.ResumeLayout(False)
        CType(Me.txtDocumentCode.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocumentDepartment.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lookDocumentOwner.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.spinReviewDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RootLayoutIdentity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtDocumentCode, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtDocumentType, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtDocumentDepartment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemlookDocumentOwner, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemspinReviewDays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItembtnSaveIdentity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDocumentDistribution.ResumeLayout(False)
        CType(Me.GridDistribution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewDistribution, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDistribution.ResumeLayout(False)
        CType(Me.lookDistributionUser.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabDocumentReview.ResumeLayout(False)
        CType(Me.LayoutReview, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutReview.ResumeLayout(False)
        CType(Me.txtLastReview.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtNextReview.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtReviewBy.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.memoReviewOutcome.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RootLayoutReview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtLastReview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtNextReview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemtxtReviewBy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItemmemoReviewOutcome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutItembtnReviewRecord, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridLinkedDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ViewLinkedDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelLinks.ResumeLayout(False)
        CType(Me.lookLinkDocument.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DockManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel1.ResumeLayout(False)
        Me.DockPanel1_Container.ResumeLayout(False)
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExplorerSearchPanel.ResumeLayout(False)
        Me.ExplorerSearchPanel.PerformLayout()
        CType(Me.txtExplorerSearch.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboExplorerType.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanel4.ResumeLayout(False)
        Me.DockPanel4_Container.ResumeLayout(False)
        CType(Me.TabPane1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPane1.ResumeLayout(False)
        Me.TabNavigationPage1.ResumeLayout(False)
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.txtDocID.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocDesc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRevizyonNotu.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRevNo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRevTar.Properties.CalendarTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRevTar.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDocBagId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroupDocument, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlRevizyonNotu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutGroupCustom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblOA10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage3.ResumeLayout(False)
        CType(Me.GridControl3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage5.ResumeLayout(False)
        CType(Me.GridControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secAktTipi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PanelControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelControl1.ResumeLayout(False)
        CType(Me.SeparatorControl2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockPanelDosyaGezgini.ResumeLayout(False)
        Me.DockPanel2_Container.ResumeLayout(False)
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemPictureEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemImageEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabNavigationPage2.ResumeLayout(False)
        CType(Me.PopupMenu1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
