Partial Class FrmFolderDef
    Inherits DevExpress.XtraEditors.XtraForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmFolderDef))
        Dim EditorButtonImageOptions1 As DevExpress.XtraEditors.Controls.EditorButtonImageOptions = New DevExpress.XtraEditors.Controls.EditorButtonImageOptions()
        Dim SerializableAppearanceObject1 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject2 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject3 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim SerializableAppearanceObject4 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Me.LayoutControl1 = New DevExpress.XtraLayout.LayoutControl()
        Me.SeparatorControl1 = New DevExpress.XtraEditors.SeparatorControl()
        Me.txtName = New DevExpress.XtraEditors.LabelControl()
        Me.StandaloneBarDockControl1 = New DevExpress.XtraBars.StandaloneBarDockControl()
        Me.BarManager1 = New DevExpress.XtraBars.BarManager(Me.components)
        Me.Bar1 = New DevExpress.XtraBars.Bar()
        Me.BarButtonItem6 = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydet = New DevExpress.XtraBars.BarButtonItem()
        Me.btnKaydetYeni = New DevExpress.XtraBars.BarButtonItem()
        Me.btnInheritPermissions = New DevExpress.XtraBars.BarButtonItem()
        Me.btnAktivite = New DevExpress.XtraBars.BarButtonItem()
        Me.btnVazgec = New DevExpress.XtraBars.BarButtonItem()
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.BarButtonItem1 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem4 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem5 = New DevExpress.XtraBars.BarButtonItem()
        Me.txtPath = New DevExpress.XtraEditors.TextEdit()
        Me.TreeList1 = New DevExpress.XtraTreeList.TreeList()
        Me.TreeListColumn3 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn5 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn6 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.ImageCollection1 = New DevExpress.Utils.ImageCollection(Me.components)
        Me.GridControl1 = New DevExpress.XtraGrid.GridControl()
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView()
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.secKullanici = New DevExpress.XtraEditors.Repository.RepositoryItemLookUpEdit()
        Me.GridColumn3 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ChEditOkuma = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn4 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ChEditYazma = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ChEditSilme = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.GridColumn6 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.RepositoryItemCheckEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemCheckEdit()
        Me.ColumnOnayaGonder = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnOnayla = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.ColumnArsiv = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.GridColumn7 = New DevExpress.XtraGrid.Columns.GridColumn()
        Me.btnDelete = New DevExpress.XtraEditors.Repository.RepositoryItemButtonEdit()
        Me.kullkod = New DevExpress.XtraEditors.Repository.RepositoryItemComboBox()
        Me.txtKullanici = New DevExpress.XtraEditors.LookUpEdit()
        Me.txtFolderName = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA1 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA1 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA2 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA2 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA3 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA3 = New DevExpress.XtraEditors.CheckEdit()
        Me.ceSilme = New DevExpress.XtraEditors.CheckEdit()
        Me.ceOkuma = New DevExpress.XtraEditors.CheckEdit()
        Me.ceYazma = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA4 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA4 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA5 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA5 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA6 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA6 = New DevExpress.XtraEditors.CheckEdit()
        Me.txtOA7 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA8 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA9 = New DevExpress.XtraEditors.TextEdit()
        Me.txtOA10 = New DevExpress.XtraEditors.TextEdit()
        Me.ceOA7 = New DevExpress.XtraEditors.CheckEdit()
        Me.ceOA8 = New DevExpress.XtraEditors.CheckEdit()
        Me.ceOA9 = New DevExpress.XtraEditors.CheckEdit()
        Me.ceOA10 = New DevExpress.XtraEditors.CheckEdit()
        Me.BtnKullEkle = New DevExpress.XtraEditors.SimpleButton()
        Me.ceGoruntuleme = New DevExpress.XtraEditors.CheckEdit()
        Me.TextEdit1 = New DevExpress.XtraEditors.TextEdit()
        Me.txtId = New DevExpress.XtraEditors.TextEdit()
        Me.LayoutControlItem34 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.Root = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem2 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup2 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.PermissionEditorGroup = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem9 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem10 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem11 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem12 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem14 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutOnayaGonder = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ceOnayaGonder = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutOnayla = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ceOnayla = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutArsiv = New DevExpress.XtraLayout.LayoutControlItem()
        Me.ceArsiv = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem32 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.PermissionEditorSpace = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem13 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup1 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem4 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem8 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem15 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem17 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem19 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem20 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem21 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem22 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem23 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem24 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem26 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem29 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem30 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem25 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem1 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem4 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem18 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem16 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem3 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem7 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem6 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem5 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem33 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem31 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlGroup3 = New DevExpress.XtraLayout.LayoutControlGroup()
        Me.LayoutControlItem1 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem7 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.LayoutControlItem35 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem37 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.LayoutControlItem36 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.EmptySpaceItem3 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem5 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.EmptySpaceItem2 = New DevExpress.XtraLayout.EmptySpaceItem()
        Me.TreeListColumn4 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.CheckEdit12 = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem27 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.CheckEdit13 = New DevExpress.XtraEditors.CheckEdit()
        Me.LayoutControlItem28 = New DevExpress.XtraLayout.LayoutControlItem()
        Me.BarButtonItem2 = New DevExpress.XtraBars.BarButtonItem()
        Me.BarButtonItem3 = New DevExpress.XtraBars.BarButtonItem()
        Me.TreeListColumn2 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.TreeListColumn1 = New DevExpress.XtraTreeList.Columns.TreeListColumn()
        Me.BehaviorManager1 = New DevExpress.Utils.Behaviors.BehaviorManager(Me.components)
        Me.EmptySpaceItem6 = New DevExpress.XtraLayout.EmptySpaceItem()
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.LayoutControl1.SuspendLayout()
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChEditOkuma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChEditYazma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ChEditSilme, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.kullkod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtKullanici.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA2.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA3.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceSilme.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOkuma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceYazma.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA6.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtOA10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA7.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA8.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA9.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOA10.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceGoruntuleme.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtId.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermissionEditorGroup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutOnayaGonder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOnayaGonder.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutOnayla, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceOnayla.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutArsiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ceArsiv.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PermissionEditorSpace, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LayoutControl1
        '
        Me.LayoutControl1.Appearance.Control.Options.UseFont = True
        Me.LayoutControl1.Appearance.ControlDropDown.Options.UseFont = True
        Me.LayoutControl1.Controls.Add(Me.SeparatorControl1)
        Me.LayoutControl1.Controls.Add(Me.txtName)
        Me.LayoutControl1.Controls.Add(Me.StandaloneBarDockControl1)
        Me.LayoutControl1.Controls.Add(Me.txtPath)
        Me.LayoutControl1.Controls.Add(Me.TreeList1)
        Me.LayoutControl1.Controls.Add(Me.GridControl1)
        Me.LayoutControl1.Controls.Add(Me.txtKullanici)
        Me.LayoutControl1.Controls.Add(Me.txtFolderName)
        Me.LayoutControl1.Controls.Add(Me.txtOA1)
        Me.LayoutControl1.Controls.Add(Me.ceOA1)
        Me.LayoutControl1.Controls.Add(Me.txtOA2)
        Me.LayoutControl1.Controls.Add(Me.ceOA2)
        Me.LayoutControl1.Controls.Add(Me.txtOA3)
        Me.LayoutControl1.Controls.Add(Me.ceOA3)
        Me.LayoutControl1.Controls.Add(Me.ceSilme)
        Me.LayoutControl1.Controls.Add(Me.ceOkuma)
        Me.LayoutControl1.Controls.Add(Me.ceYazma)
        Me.LayoutControl1.Controls.Add(Me.txtOA4)
        Me.LayoutControl1.Controls.Add(Me.ceOA4)
        Me.LayoutControl1.Controls.Add(Me.txtOA5)
        Me.LayoutControl1.Controls.Add(Me.ceOA5)
        Me.LayoutControl1.Controls.Add(Me.txtOA6)
        Me.LayoutControl1.Controls.Add(Me.ceOA6)
        Me.LayoutControl1.Controls.Add(Me.txtOA7)
        Me.LayoutControl1.Controls.Add(Me.txtOA8)
        Me.LayoutControl1.Controls.Add(Me.txtOA9)
        Me.LayoutControl1.Controls.Add(Me.txtOA10)
        Me.LayoutControl1.Controls.Add(Me.ceOA7)
        Me.LayoutControl1.Controls.Add(Me.ceOA8)
        Me.LayoutControl1.Controls.Add(Me.ceOA9)
        Me.LayoutControl1.Controls.Add(Me.ceOA10)
        Me.LayoutControl1.Controls.Add(Me.BtnKullEkle)
        Me.LayoutControl1.Controls.Add(Me.ceGoruntuleme)
        Me.LayoutControl1.Controls.Add(Me.TextEdit1)
        Me.LayoutControl1.Controls.Add(Me.txtId)
        Me.LayoutControl1.Controls.Add(Me.ceOnayaGonder)
        Me.LayoutControl1.Controls.Add(Me.ceOnayla)
        Me.LayoutControl1.Controls.Add(Me.ceArsiv)
        Me.LayoutControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LayoutControl1.HiddenItems.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem34})
        Me.LayoutControl1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.LayoutControl1.Name = "LayoutControl1"
        Me.LayoutControl1.OptionsCustomizationForm.DesignTimeCustomizationFormPositionAndSize = New System.Drawing.Rectangle(1027, 543, 650, 400)
        Me.LayoutControl1.Root = Me.Root
        Me.LayoutControl1.Size = New System.Drawing.Size(976, 570)
        Me.LayoutControl1.TabIndex = 0
        Me.LayoutControl1.Text = "LayoutControl1"
        '
        'SeparatorControl1
        '
        Me.SeparatorControl1.Location = New System.Drawing.Point(242, 42)
        Me.SeparatorControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.SeparatorControl1.Name = "SeparatorControl1"
        Me.SeparatorControl1.Padding = New System.Windows.Forms.Padding(3)
        Me.SeparatorControl1.Size = New System.Drawing.Size(722, 20)
        Me.SeparatorControl1.TabIndex = 42
        '
        'txtName
        '
        Me.txtName.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.txtName.Appearance.ForeColor = System.Drawing.SystemColors.ControlText
        Me.txtName.Appearance.Options.UseFont = True
        Me.txtName.Appearance.Options.UseForeColor = True
        Me.txtName.Appearance.Options.UseTextOptions = True
        Me.txtName.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Near
        Me.txtName.AutoEllipsis = True
        Me.txtName.AutoSizeMode = DevExpress.XtraEditors.LabelAutoSizeMode.None
        Me.txtName.Location = New System.Drawing.Point(331, 118)
        Me.txtName.Margin = New System.Windows.Forms.Padding(2)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(633, 13)
        Me.txtName.StyleController = Me.LayoutControl1
        Me.txtName.TabIndex = 41
        Me.txtName.Text = "Klasör seçiniz"
        '
        'StandaloneBarDockControl1
        '
        Me.StandaloneBarDockControl1.CausesValidation = False
        Me.StandaloneBarDockControl1.Location = New System.Drawing.Point(242, 12)
        Me.StandaloneBarDockControl1.Manager = Me.BarManager1
        Me.StandaloneBarDockControl1.Margin = New System.Windows.Forms.Padding(2)
        Me.StandaloneBarDockControl1.Name = "StandaloneBarDockControl1"
        Me.StandaloneBarDockControl1.Size = New System.Drawing.Size(722, 26)
        Me.StandaloneBarDockControl1.Text = "StandaloneBarDockControl1"
        '
        'BarManager1
        '
        Me.BarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.Bar1})
        Me.BarManager1.DockControls.Add(Me.barDockControlTop)
        Me.BarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.BarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.BarManager1.DockControls.Add(Me.barDockControlRight)
        Me.BarManager1.DockControls.Add(Me.StandaloneBarDockControl1)
        Me.BarManager1.Form = Me
        Me.BarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.btnKaydet, Me.btnKaydetYeni, Me.btnVazgec, Me.BarButtonItem1, Me.BarButtonItem4, Me.BarButtonItem5, Me.BarButtonItem6, Me.btnAktivite, Me.btnInheritPermissions})
        Me.BarManager1.MaxItemId = 11
        '
        'Bar1
        '
        Me.Bar1.BarName = "Tools"
        Me.Bar1.DockCol = 0
        Me.Bar1.DockRow = 0
        Me.Bar1.DockStyle = DevExpress.XtraBars.BarDockStyle.Standalone
        Me.Bar1.FloatLocation = New System.Drawing.Point(541, 173)
        Me.Bar1.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.BarButtonItem6, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKaydet, True), New DevExpress.XtraBars.LinkPersistInfo(Me.btnKaydetYeni), New DevExpress.XtraBars.LinkPersistInfo(Me.btnInheritPermissions, True), New DevExpress.XtraBars.LinkPersistInfo(DevExpress.XtraBars.BarLinkUserDefines.PaintStyle, Me.btnAktivite, DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph), New DevExpress.XtraBars.LinkPersistInfo(Me.btnVazgec, True)})
        Me.Bar1.OptionsBar.AllowQuickCustomization = False
        Me.Bar1.OptionsBar.DrawDragBorder = False
        Me.Bar1.OptionsBar.UseWholeRow = True
        Me.Bar1.StandaloneBarDockControl = Me.StandaloneBarDockControl1
        Me.Bar1.Text = "Tools"
        '
        'BarButtonItem6
        '
        Me.BarButtonItem6.Caption = "Yeni Klasör"
        Me.BarButtonItem6.Id = 8
        Me.BarButtonItem6.ImageOptions.Image = CType(resources.GetObject("BarButtonItem6.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem6.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem6.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem6.ItemAppearance.Normal.Options.UseFont = True
        Me.BarButtonItem6.Name = "BarButtonItem6"
        '
        'btnKaydet
        '
        Me.btnKaydet.Caption = "Kaydet"
        Me.btnKaydet.Id = 0
        Me.btnKaydet.ImageOptions.Image = CType(resources.GetObject("btnKaydet.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydet.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydet.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydet.ItemAppearance.Normal.Options.UseFont = True
        Me.btnKaydet.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.btnKaydet.Name = "btnKaydet"
        Me.btnKaydet.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnKaydetYeni
        '
        Me.btnKaydetYeni.Caption = "Kaydet && Yeni"
        Me.btnKaydetYeni.Id = 3
        Me.btnKaydetYeni.ImageOptions.Image = CType(resources.GetObject("btnKaydetYeni.ImageOptions.Image"), System.Drawing.Image)
        Me.btnKaydetYeni.ImageOptions.LargeImage = CType(resources.GetObject("btnKaydetYeni.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnKaydetYeni.ItemAppearance.Normal.Options.UseFont = True
        Me.btnKaydetYeni.Name = "btnKaydetYeni"
        Me.btnKaydetYeni.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnInheritPermissions
        '
        Me.btnInheritPermissions.Caption = "Üstten Devral"
        Me.btnInheritPermissions.Enabled = False
        Me.btnInheritPermissions.Hint = "Bu klasörün özel kullanıcı yetkilerini kaldırır ve üst klasörün yetkilerini kulla" &
    "nır. Değişiklik Kaydet ile uygulanır."
        Me.btnInheritPermissions.Id = 10
        Me.btnInheritPermissions.ImageOptions.Image = CType(resources.GetObject("btnInheritPermissions.ImageOptions.Image"), System.Drawing.Image)
        Me.btnInheritPermissions.Name = "btnInheritPermissions"
        Me.btnInheritPermissions.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'btnAktivite
        '
        Me.btnAktivite.Caption = "Aktiviteler"
        Me.btnAktivite.Id = 9
        Me.btnAktivite.ImageOptions.Image = CType(resources.GetObject("btnAktivite.ImageOptions.Image"), System.Drawing.Image)
        Me.btnAktivite.ItemAppearance.Normal.Options.UseFont = True
        Me.btnAktivite.Name = "btnAktivite"
        '
        'btnVazgec
        '
        Me.btnVazgec.Caption = "Kapat"
        Me.btnVazgec.Id = 4
        Me.btnVazgec.ImageOptions.Image = CType(resources.GetObject("btnVazgec.ImageOptions.Image"), System.Drawing.Image)
        Me.btnVazgec.ImageOptions.LargeImage = CType(resources.GetObject("btnVazgec.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.btnVazgec.ItemAppearance.Normal.Options.UseFont = True
        Me.btnVazgec.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Escape)
        Me.btnVazgec.Name = "btnVazgec"
        Me.btnVazgec.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionGlyph
        '
        'barDockControlTop
        '
        Me.barDockControlTop.CausesValidation = False
        Me.barDockControlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.barDockControlTop.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlTop.Manager = Me.BarManager1
        Me.barDockControlTop.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlTop.Size = New System.Drawing.Size(976, 0)
        '
        'barDockControlBottom
        '
        Me.barDockControlBottom.CausesValidation = False
        Me.barDockControlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.barDockControlBottom.Location = New System.Drawing.Point(0, 570)
        Me.barDockControlBottom.Manager = Me.BarManager1
        Me.barDockControlBottom.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlBottom.Size = New System.Drawing.Size(976, 0)
        '
        'barDockControlLeft
        '
        Me.barDockControlLeft.CausesValidation = False
        Me.barDockControlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.barDockControlLeft.Location = New System.Drawing.Point(0, 0)
        Me.barDockControlLeft.Manager = Me.BarManager1
        Me.barDockControlLeft.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlLeft.Size = New System.Drawing.Size(0, 570)
        '
        'barDockControlRight
        '
        Me.barDockControlRight.CausesValidation = False
        Me.barDockControlRight.Dock = System.Windows.Forms.DockStyle.Right
        Me.barDockControlRight.Location = New System.Drawing.Point(976, 0)
        Me.barDockControlRight.Manager = Me.BarManager1
        Me.barDockControlRight.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.barDockControlRight.Size = New System.Drawing.Size(0, 570)
        '
        'BarButtonItem1
        '
        Me.BarButtonItem1.Caption = "Düzelt"
        Me.BarButtonItem1.Enabled = False
        Me.BarButtonItem1.Id = 5
        Me.BarButtonItem1.ImageOptions.Image = CType(resources.GetObject("BarButtonItem1.ImageOptions.Image"), System.Drawing.Image)
        Me.BarButtonItem1.ImageOptions.LargeImage = CType(resources.GetObject("BarButtonItem1.ImageOptions.LargeImage"), System.Drawing.Image)
        Me.BarButtonItem1.Name = "BarButtonItem1"
        Me.BarButtonItem1.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        '
        'BarButtonItem4
        '
        Me.BarButtonItem4.Caption = "BarButtonItem4"
        Me.BarButtonItem4.Id = 6
        Me.BarButtonItem4.Name = "BarButtonItem4"
        '
        'BarButtonItem5
        '
        Me.BarButtonItem5.Caption = "Yeni Klasör,"
        Me.BarButtonItem5.Id = 7
        Me.BarButtonItem5.Name = "BarButtonItem5"
        '
        'txtPath
        '
        Me.txtPath.Location = New System.Drawing.Point(242, 92)
        Me.txtPath.Margin = New System.Windows.Forms.Padding(2)
        Me.txtPath.MenuManager = Me.BarManager1
        Me.txtPath.Name = "txtPath"
        Me.txtPath.Size = New System.Drawing.Size(667, 22)
        Me.txtPath.StyleController = Me.LayoutControl1
        Me.txtPath.TabIndex = 38
        Me.txtPath.Visible = False
        '
        'TreeList1
        '
        Me.TreeList1.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(226, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.TreeList1.Appearance.FocusedRow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TreeList1.Appearance.FocusedRow.Options.UseBackColor = True
        Me.TreeList1.Appearance.FocusedRow.Options.UseForeColor = True
        Me.TreeList1.Appearance.HeaderPanel.Options.UseFont = True
        Me.TreeList1.Appearance.Row.Options.UseFont = True
        Me.TreeList1.Columns.AddRange(New DevExpress.XtraTreeList.Columns.TreeListColumn() {Me.TreeListColumn3, Me.TreeListColumn5, Me.TreeListColumn6})
        Me.TreeList1.ColumnsImageList = Me.ImageCollection1
        Me.TreeList1.FixedLineWidth = 1
        Me.TreeList1.HorzScrollStep = 2
        Me.TreeList1.KeyFieldName = "FOLKEY"
        Me.TreeList1.Location = New System.Drawing.Point(17, 37)
        Me.TreeList1.Margin = New System.Windows.Forms.Padding(2)
        Me.TreeList1.MenuManager = Me.BarManager1
        Me.TreeList1.MinWidth = 17
        Me.TreeList1.Name = "TreeList1"
        Me.TreeList1.OptionsBehavior.Editable = False
        Me.TreeList1.OptionsView.ShowIndicator = False
        Me.TreeList1.ParentFieldName = "FOLPARENTID"
        Me.TreeList1.SelectImageList = Me.ImageCollection1
        Me.TreeList1.Size = New System.Drawing.Size(216, 499)
        Me.TreeList1.StateImageList = Me.ImageCollection1
        Me.TreeList1.TabIndex = 37
        Me.TreeList1.TreeLevelWidth = 16
        '
        'TreeListColumn3
        '
        Me.TreeListColumn3.Caption = "Klasör"
        Me.TreeListColumn3.FieldName = "FOLNAME"
        Me.TreeListColumn3.ImageOptions.Image = CType(resources.GetObject("TreeListColumn3.ImageOptions.Image"), System.Drawing.Image)
        Me.TreeListColumn3.MinWidth = 17
        Me.TreeListColumn3.Name = "TreeListColumn3"
        Me.TreeListColumn3.OptionsColumn.AllowEdit = False
        Me.TreeListColumn3.Visible = True
        Me.TreeListColumn3.VisibleIndex = 0
        Me.TreeListColumn3.Width = 64
        '
        'TreeListColumn5
        '
        Me.TreeListColumn5.Caption = "TreeListColumn5"
        Me.TreeListColumn5.FieldName = "FOLPATH"
        Me.TreeListColumn5.MinWidth = 17
        Me.TreeListColumn5.Name = "TreeListColumn5"
        Me.TreeListColumn5.Width = 64
        '
        'TreeListColumn6
        '
        Me.TreeListColumn6.Caption = "TreeListColumn6"
        Me.TreeListColumn6.FieldName = "FOLID"
        Me.TreeListColumn6.MinWidth = 16
        Me.TreeListColumn6.Name = "TreeListColumn6"
        Me.TreeListColumn6.Width = 56
        '
        'ImageCollection1
        '
        Me.ImageCollection1.ImageStream = CType(resources.GetObject("ImageCollection1.ImageStream"), DevExpress.Utils.ImageCollectionStreamer)
        Me.ImageCollection1.Images.SetKeyName(0, "bofolder_16x16.png")
        Me.ImageCollection1.Images.SetKeyName(1, "open_16x16.png")
        '
        'GridControl1
        '
        Me.GridControl1.EmbeddedNavigator.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.GridControl1.Location = New System.Drawing.Point(253, 436)
        Me.GridControl1.MainView = Me.GridView1
        Me.GridControl1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.GridControl1.Name = "GridControl1"
        Me.GridControl1.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.kullkod, Me.ChEditOkuma, Me.ChEditYazma, Me.ChEditSilme, Me.RepositoryItemCheckEdit1, Me.btnDelete, Me.secKullanici})
        Me.GridControl1.Size = New System.Drawing.Size(700, 111)
        Me.GridControl1.TabIndex = 16
        Me.GridControl1.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView1})
        '
        'GridView1
        '
        Me.GridView1.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.GridView1.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView1.Appearance.HeaderPanel.Options.UseTextOptions = True
        Me.GridView1.Appearance.HeaderPanel.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.GridView1.Appearance.HeaderPanel.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.GridView1.Appearance.Row.Options.UseFont = True
        Me.GridView1.ColumnPanelRowHeight = 32
        Me.GridView1.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn3, Me.GridColumn4, Me.GridColumn5, Me.GridColumn6, Me.ColumnOnayaGonder, Me.ColumnOnayla, Me.ColumnArsiv, Me.GridColumn7})
        Me.GridView1.FocusRectStyle = DevExpress.XtraGrid.Views.Grid.DrawFocusRectStyle.RowFullFocus
        Me.GridView1.GridControl = Me.GridControl1
        Me.GridView1.Name = "GridView1"
        Me.GridView1.OptionsSelection.EnableAppearanceFocusedCell = False
        Me.GridView1.OptionsView.ShowGroupPanel = False
        Me.GridView1.OptionsView.ShowIndicator = False
        Me.GridView1.RowHeight = 26
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "Kullanıcı"
        Me.GridColumn1.ColumnEdit = Me.secKullanici
        Me.GridColumn1.FieldName = "FOLYETKULKOD"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.Summary.AddRange(New DevExpress.XtraGrid.GridSummaryItem() {New DevExpress.XtraGrid.GridColumnSummaryItem(DevExpress.Data.SummaryItemType.Count, "FOLYETKULKOD", "{0}")})
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 86
        '
        'secKullanici
        '
        Me.secKullanici.AutoHeight = False
        Me.secKullanici.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.secKullanici.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Name3", 15, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı", 15, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.secKullanici.Name = "secKullanici"
        Me.secKullanici.NullText = ""
        Me.secKullanici.ShowHeader = False
        '
        'GridColumn3
        '
        Me.GridColumn3.Caption = "Okuma"
        Me.GridColumn3.ColumnEdit = Me.ChEditOkuma
        Me.GridColumn3.FieldName = "FOLYETOKUMA"
        Me.GridColumn3.Name = "GridColumn3"
        Me.GridColumn3.OptionsColumn.AllowEdit = False
        Me.GridColumn3.OptionsFilter.FilterPopupMode = DevExpress.XtraGrid.Columns.FilterPopupMode.CheckedList
        Me.GridColumn3.Visible = True
        Me.GridColumn3.VisibleIndex = 1
        Me.GridColumn3.Width = 126
        '
        'ChEditOkuma
        '
        Me.ChEditOkuma.AutoHeight = False
        Me.ChEditOkuma.Name = "ChEditOkuma"
        Me.ChEditOkuma.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn4
        '
        Me.GridColumn4.Caption = "Yazma"
        Me.GridColumn4.ColumnEdit = Me.ChEditYazma
        Me.GridColumn4.FieldName = "FOLYETYAZMA"
        Me.GridColumn4.Name = "GridColumn4"
        Me.GridColumn4.OptionsColumn.AllowEdit = False
        Me.GridColumn4.Visible = True
        Me.GridColumn4.VisibleIndex = 2
        Me.GridColumn4.Width = 126
        '
        'ChEditYazma
        '
        Me.ChEditYazma.AutoHeight = False
        Me.ChEditYazma.Name = "ChEditYazma"
        Me.ChEditYazma.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "Silme"
        Me.GridColumn5.ColumnEdit = Me.ChEditSilme
        Me.GridColumn5.FieldName = "FOLYETSILME"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 3
        Me.GridColumn5.Width = 126
        '
        'ChEditSilme
        '
        Me.ChEditSilme.AutoHeight = False
        Me.ChEditSilme.Name = "ChEditSilme"
        Me.ChEditSilme.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'GridColumn6
        '
        Me.GridColumn6.Caption = "Görüntüleme"
        Me.GridColumn6.ColumnEdit = Me.RepositoryItemCheckEdit1
        Me.GridColumn6.FieldName = "FOLYETGORUNTULE"
        Me.GridColumn6.MinWidth = 17
        Me.GridColumn6.Name = "GridColumn6"
        Me.GridColumn6.OptionsColumn.AllowEdit = False
        Me.GridColumn6.Visible = True
        Me.GridColumn6.VisibleIndex = 4
        Me.GridColumn6.Width = 110
        '
        'RepositoryItemCheckEdit1
        '
        Me.RepositoryItemCheckEdit1.AutoHeight = False
        Me.RepositoryItemCheckEdit1.Name = "RepositoryItemCheckEdit1"
        Me.RepositoryItemCheckEdit1.NullStyle = DevExpress.XtraEditors.Controls.StyleIndeterminate.Unchecked
        '
        'ColumnOnayaGonder
        '
        Me.ColumnOnayaGonder.Caption = "Onaya Gönder"
        Me.ColumnOnayaGonder.ColumnEdit = Me.ChEditYazma
        Me.ColumnOnayaGonder.FieldName = "FOLYETONAYGONDER"
        Me.ColumnOnayaGonder.Name = "ColumnOnayaGonder"
        Me.ColumnOnayaGonder.OptionsColumn.AllowEdit = False
        Me.ColumnOnayaGonder.Visible = True
        Me.ColumnOnayaGonder.VisibleIndex = 5
        Me.ColumnOnayaGonder.Width = 100
        '
        'ColumnOnayla
        '
        Me.ColumnOnayla.Caption = "Onayla"
        Me.ColumnOnayla.ColumnEdit = Me.ChEditYazma
        Me.ColumnOnayla.FieldName = "FOLYETONAY"
        Me.ColumnOnayla.Name = "ColumnOnayla"
        Me.ColumnOnayla.OptionsColumn.AllowEdit = False
        Me.ColumnOnayla.Visible = True
        Me.ColumnOnayla.VisibleIndex = 6
        '
        'ColumnArsiv
        '
        Me.ColumnArsiv.Caption = "Arşivle / Geri Al"
        Me.ColumnArsiv.ColumnEdit = Me.ChEditYazma
        Me.ColumnArsiv.FieldName = "FOLYETARSIV"
        Me.ColumnArsiv.Name = "ColumnArsiv"
        Me.ColumnArsiv.OptionsColumn.AllowEdit = False
        Me.ColumnArsiv.Visible = True
        Me.ColumnArsiv.VisibleIndex = 7
        Me.ColumnArsiv.Width = 110
        '
        'GridColumn7
        '
        Me.GridColumn7.Caption = "Sil"
        Me.GridColumn7.ColumnEdit = Me.btnDelete
        Me.GridColumn7.MinWidth = 15
        Me.GridColumn7.Name = "GridColumn7"
        Me.GridColumn7.Visible = True
        Me.GridColumn7.VisibleIndex = 8
        Me.GridColumn7.Width = 56
        '
        'btnDelete
        '
        Me.btnDelete.AutoHeight = False
        EditorButtonImageOptions1.Image = CType(resources.GetObject("EditorButtonImageOptions1.Image"), System.Drawing.Image)
        Me.btnDelete.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Glyph, "", -1, True, True, False, EditorButtonImageOptions1, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject1, SerializableAppearanceObject2, SerializableAppearanceObject3, SerializableAppearanceObject4, "", Nothing, Nothing, DevExpress.Utils.ToolTipAnchor.[Default])})
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        '
        'kullkod
        '
        Me.kullkod.AutoHeight = False
        Me.kullkod.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.kullkod.Name = "kullkod"
        '
        'txtKullanici
        '
        Me.txtKullanici.EnterMoveNextControl = True
        Me.txtKullanici.Location = New System.Drawing.Point(342, 338)
        Me.txtKullanici.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtKullanici.Name = "txtKullanici"
        Me.txtKullanici.Properties.Appearance.Options.UseFont = True
        Me.txtKullanici.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.txtKullanici.Properties.Columns.AddRange(New DevExpress.XtraEditors.Controls.LookUpColumnInfo() {New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULKOD", "Kullanıcı Kodu", 15, DevExpress.Utils.FormatType.None, "", False, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default]), New DevExpress.XtraEditors.Controls.LookUpColumnInfo("KULADI", "Kullanıcı Adı", 15, DevExpress.Utils.FormatType.None, "", True, DevExpress.Utils.HorzAlignment.[Default], DevExpress.Data.ColumnSortOrder.None, DevExpress.Utils.DefaultBoolean.[Default])})
        Me.txtKullanici.Properties.NullText = "Kullanıcı seçiniz"
        Me.txtKullanici.Properties.PopupWidth = 360
        Me.txtKullanici.Size = New System.Drawing.Size(601, 22)
        Me.txtKullanici.StyleController = Me.LayoutControl1
        Me.txtKullanici.TabIndex = 12
        '
        'txtFolderName
        '
        Me.txtFolderName.EditValue = ""
        Me.txtFolderName.Location = New System.Drawing.Point(331, 66)
        Me.txtFolderName.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtFolderName.Name = "txtFolderName"
        Me.txtFolderName.Properties.AllowHtmlDraw = DevExpress.Utils.DefaultBoolean.[True]
        Me.txtFolderName.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.txtFolderName.Properties.Appearance.Options.UseFont = True
        Me.txtFolderName.Properties.Appearance.Options.UseForeColor = True
        Me.txtFolderName.Size = New System.Drawing.Size(633, 22)
        Me.txtFolderName.StyleController = Me.LayoutControl1
        Me.txtFolderName.TabIndex = 5
        '
        'txtOA1
        '
        Me.txtOA1.Location = New System.Drawing.Point(342, 166)
        Me.txtOA1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA1.Name = "txtOA1"
        Me.txtOA1.Properties.MaxLength = 16
        Me.txtOA1.Size = New System.Drawing.Size(160, 22)
        Me.txtOA1.StyleController = Me.LayoutControl1
        Me.txtOA1.TabIndex = 6
        '
        'ceOA1
        '
        Me.ceOA1.Location = New System.Drawing.Point(506, 166)
        Me.ceOA1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA1.Name = "ceOA1"
        Me.ceOA1.Properties.Caption = "Zorunlu"
        Me.ceOA1.Size = New System.Drawing.Size(70, 20)
        Me.ceOA1.StyleController = Me.LayoutControl1
        Me.ceOA1.TabIndex = 7
        '
        'txtOA2
        '
        Me.txtOA2.Location = New System.Drawing.Point(342, 192)
        Me.txtOA2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA2.Name = "txtOA2"
        Me.txtOA2.Size = New System.Drawing.Size(160, 22)
        Me.txtOA2.StyleController = Me.LayoutControl1
        Me.txtOA2.TabIndex = 8
        '
        'ceOA2
        '
        Me.ceOA2.Location = New System.Drawing.Point(506, 190)
        Me.ceOA2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA2.Name = "ceOA2"
        Me.ceOA2.Properties.Caption = "Zorunlu"
        Me.ceOA2.Size = New System.Drawing.Size(70, 20)
        Me.ceOA2.StyleController = Me.LayoutControl1
        Me.ceOA2.TabIndex = 9
        '
        'txtOA3
        '
        Me.txtOA3.Location = New System.Drawing.Point(342, 218)
        Me.txtOA3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA3.Name = "txtOA3"
        Me.txtOA3.Size = New System.Drawing.Size(160, 22)
        Me.txtOA3.StyleController = Me.LayoutControl1
        Me.txtOA3.TabIndex = 10
        '
        'ceOA3
        '
        Me.ceOA3.Location = New System.Drawing.Point(506, 214)
        Me.ceOA3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA3.Name = "ceOA3"
        Me.ceOA3.Properties.Caption = "Zorunlu"
        Me.ceOA3.Size = New System.Drawing.Size(70, 20)
        Me.ceOA3.StyleController = Me.LayoutControl1
        Me.ceOA3.TabIndex = 11
        '
        'ceSilme
        '
        Me.ceSilme.Location = New System.Drawing.Point(569, 364)
        Me.ceSilme.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceSilme.Name = "ceSilme"
        Me.ceSilme.Properties.Appearance.Options.UseFont = True
        Me.ceSilme.Properties.Caption = "Silme"
        Me.ceSilme.Size = New System.Drawing.Size(146, 20)
        Me.ceSilme.StyleController = Me.LayoutControl1
        Me.ceSilme.TabIndex = 13
        '
        'ceOkuma
        '
        Me.ceOkuma.Location = New System.Drawing.Point(253, 364)
        Me.ceOkuma.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOkuma.Name = "ceOkuma"
        Me.ceOkuma.Properties.Appearance.Options.UseFont = True
        Me.ceOkuma.Properties.Caption = "Okuma"
        Me.ceOkuma.Size = New System.Drawing.Size(136, 20)
        Me.ceOkuma.StyleController = Me.LayoutControl1
        Me.ceOkuma.TabIndex = 14
        '
        'ceYazma
        '
        Me.ceYazma.Location = New System.Drawing.Point(393, 364)
        Me.ceYazma.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceYazma.Name = "ceYazma"
        Me.ceYazma.Properties.Appearance.Options.UseFont = True
        Me.ceYazma.Properties.Caption = "Yazma"
        Me.ceYazma.Size = New System.Drawing.Size(172, 20)
        Me.ceYazma.StyleController = Me.LayoutControl1
        Me.ceYazma.TabIndex = 15
        '
        'txtOA4
        '
        Me.txtOA4.Location = New System.Drawing.Point(342, 244)
        Me.txtOA4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA4.Name = "txtOA4"
        Me.txtOA4.Size = New System.Drawing.Size(160, 22)
        Me.txtOA4.StyleController = Me.LayoutControl1
        Me.txtOA4.TabIndex = 17
        '
        'ceOA4
        '
        Me.ceOA4.Location = New System.Drawing.Point(506, 238)
        Me.ceOA4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA4.Name = "ceOA4"
        Me.ceOA4.Properties.Caption = "Zorunlu"
        Me.ceOA4.Size = New System.Drawing.Size(70, 20)
        Me.ceOA4.StyleController = Me.LayoutControl1
        Me.ceOA4.TabIndex = 18
        '
        'txtOA5
        '
        Me.txtOA5.Location = New System.Drawing.Point(342, 270)
        Me.txtOA5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA5.Name = "txtOA5"
        Me.txtOA5.Size = New System.Drawing.Size(160, 22)
        Me.txtOA5.StyleController = Me.LayoutControl1
        Me.txtOA5.TabIndex = 19
        '
        'ceOA5
        '
        Me.ceOA5.Location = New System.Drawing.Point(506, 270)
        Me.ceOA5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA5.Name = "ceOA5"
        Me.ceOA5.Properties.Caption = "Zorunlu"
        Me.ceOA5.Size = New System.Drawing.Size(70, 20)
        Me.ceOA5.StyleController = Me.LayoutControl1
        Me.ceOA5.TabIndex = 20
        '
        'txtOA6
        '
        Me.txtOA6.Location = New System.Drawing.Point(686, 166)
        Me.txtOA6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA6.Name = "txtOA6"
        Me.txtOA6.Size = New System.Drawing.Size(161, 22)
        Me.txtOA6.StyleController = Me.LayoutControl1
        Me.txtOA6.TabIndex = 21
        '
        'ceOA6
        '
        Me.ceOA6.Location = New System.Drawing.Point(851, 166)
        Me.ceOA6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA6.Name = "ceOA6"
        Me.ceOA6.Properties.Caption = "Zorunlu"
        Me.ceOA6.Size = New System.Drawing.Size(70, 20)
        Me.ceOA6.StyleController = Me.LayoutControl1
        Me.ceOA6.TabIndex = 22
        '
        'txtOA7
        '
        Me.txtOA7.Location = New System.Drawing.Point(686, 192)
        Me.txtOA7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA7.Name = "txtOA7"
        Me.txtOA7.Size = New System.Drawing.Size(161, 22)
        Me.txtOA7.StyleController = Me.LayoutControl1
        Me.txtOA7.TabIndex = 23
        '
        'txtOA8
        '
        Me.txtOA8.Location = New System.Drawing.Point(686, 218)
        Me.txtOA8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA8.Name = "txtOA8"
        Me.txtOA8.Size = New System.Drawing.Size(161, 22)
        Me.txtOA8.StyleController = Me.LayoutControl1
        Me.txtOA8.TabIndex = 24
        '
        'txtOA9
        '
        Me.txtOA9.Location = New System.Drawing.Point(686, 244)
        Me.txtOA9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA9.Name = "txtOA9"
        Me.txtOA9.Size = New System.Drawing.Size(161, 22)
        Me.txtOA9.StyleController = Me.LayoutControl1
        Me.txtOA9.TabIndex = 25
        '
        'txtOA10
        '
        Me.txtOA10.Location = New System.Drawing.Point(686, 270)
        Me.txtOA10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtOA10.Name = "txtOA10"
        Me.txtOA10.Size = New System.Drawing.Size(161, 22)
        Me.txtOA10.StyleController = Me.LayoutControl1
        Me.txtOA10.TabIndex = 26
        '
        'ceOA7
        '
        Me.ceOA7.Location = New System.Drawing.Point(851, 192)
        Me.ceOA7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA7.Name = "ceOA7"
        Me.ceOA7.Properties.Caption = "Zorunlu"
        Me.ceOA7.Size = New System.Drawing.Size(70, 20)
        Me.ceOA7.StyleController = Me.LayoutControl1
        Me.ceOA7.TabIndex = 27
        '
        'ceOA8
        '
        Me.ceOA8.Location = New System.Drawing.Point(851, 218)
        Me.ceOA8.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA8.Name = "ceOA8"
        Me.ceOA8.Properties.Caption = "Zorunlu"
        Me.ceOA8.Size = New System.Drawing.Size(70, 20)
        Me.ceOA8.StyleController = Me.LayoutControl1
        Me.ceOA8.TabIndex = 28
        '
        'ceOA9
        '
        Me.ceOA9.Location = New System.Drawing.Point(851, 244)
        Me.ceOA9.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA9.Name = "ceOA9"
        Me.ceOA9.Properties.Caption = "Zorunlu"
        Me.ceOA9.Size = New System.Drawing.Size(70, 20)
        Me.ceOA9.StyleController = Me.LayoutControl1
        Me.ceOA9.TabIndex = 29
        '
        'ceOA10
        '
        Me.ceOA10.Location = New System.Drawing.Point(851, 270)
        Me.ceOA10.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.ceOA10.Name = "ceOA10"
        Me.ceOA10.Properties.Caption = "Zorunlu"
        Me.ceOA10.Size = New System.Drawing.Size(70, 20)
        Me.ceOA10.StyleController = Me.LayoutControl1
        Me.ceOA10.TabIndex = 30
        '
        'BtnKullEkle
        '
        Me.BtnKullEkle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.BtnKullEkle.ImageOptions.Image = CType(resources.GetObject("BtnKullEkle.ImageOptions.Image"), System.Drawing.Image)
        Me.BtnKullEkle.ImageOptions.ImageToTextAlignment = DevExpress.XtraEditors.ImageAlignToText.LeftCenter
        Me.BtnKullEkle.Location = New System.Drawing.Point(719, 398)
        Me.BtnKullEkle.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.BtnKullEkle.Name = "BtnKullEkle"
        Me.BtnKullEkle.Size = New System.Drawing.Size(224, 34)
        Me.BtnKullEkle.StyleController = Me.LayoutControl1
        Me.BtnKullEkle.TabIndex = 33
        Me.BtnKullEkle.Text = "Ekle / Güncelle"
        '
        'ceGoruntuleme
        '
        Me.ceGoruntuleme.Location = New System.Drawing.Point(719, 364)
        Me.ceGoruntuleme.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.ceGoruntuleme.MenuManager = Me.BarManager1
        Me.ceGoruntuleme.Name = "ceGoruntuleme"
        Me.ceGoruntuleme.Properties.Appearance.Options.UseFont = True
        Me.ceGoruntuleme.Properties.Caption = "Görüntüleme"
        Me.ceGoruntuleme.Size = New System.Drawing.Size(224, 20)
        Me.ceGoruntuleme.StyleController = Me.LayoutControl1
        Me.ceGoruntuleme.TabIndex = 34
        '
        'TextEdit1
        '
        Me.TextEdit1.Location = New System.Drawing.Point(736, 50)
        Me.TextEdit1.Margin = New System.Windows.Forms.Padding(2)
        Me.TextEdit1.MenuManager = Me.BarManager1
        Me.TextEdit1.Name = "TextEdit1"
        Me.TextEdit1.Size = New System.Drawing.Size(284, 22)
        Me.TextEdit1.StyleController = Me.LayoutControl1
        Me.TextEdit1.TabIndex = 39
        Me.TextEdit1.Visible = False
        '
        'txtId
        '
        Me.txtId.Location = New System.Drawing.Point(913, 92)
        Me.txtId.Margin = New System.Windows.Forms.Padding(2)
        Me.txtId.MenuManager = Me.BarManager1
        Me.txtId.Name = "txtId"
        Me.txtId.Size = New System.Drawing.Size(51, 22)
        Me.txtId.StyleController = Me.LayoutControl1
        Me.txtId.TabIndex = 40
        Me.txtId.Visible = False
        '
        'LayoutControlItem34
        '
        Me.LayoutControlItem34.Control = Me.TextEdit1
        Me.LayoutControlItem34.Location = New System.Drawing.Point(970, 57)
        Me.LayoutControlItem34.Name = "LayoutControlItem34"
        Me.LayoutControlItem34.Size = New System.Drawing.Size(383, 28)
        Me.LayoutControlItem34.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem34.TextVisible = False
        '
        'Root
        '
        Me.Root.AppearanceItemCaption.Options.UseFont = True
        Me.Root.EnableIndentsWithoutBorders = DevExpress.Utils.DefaultBoolean.[True]
        Me.Root.GroupBordersVisible = False
        Me.Root.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem2, Me.LayoutControlGroup2, Me.LayoutControlGroup1, Me.LayoutControlItem33, Me.LayoutControlItem31, Me.LayoutControlGroup3, Me.LayoutControlItem35, Me.LayoutControlItem37, Me.LayoutControlItem36})
        Me.Root.Name = "Root"
        Me.Root.Size = New System.Drawing.Size(976, 570)
        Me.Root.TextVisible = False
        '
        'LayoutControlItem2
        '
        Me.LayoutControlItem2.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlItem2.AppearanceItemCaption.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem2.AppearanceItemCaption.Options.UseForeColor = True
        Me.LayoutControlItem2.Control = Me.txtFolderName
        Me.LayoutControlItem2.ImageOptions.Image = CType(resources.GetObject("LayoutControlItem2.ImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlItem2.Location = New System.Drawing.Point(230, 54)
        Me.LayoutControlItem2.Name = "LayoutControlItem2"
        Me.LayoutControlItem2.Size = New System.Drawing.Size(726, 26)
        Me.LayoutControlItem2.Text = "Klasör Adı"
        Me.LayoutControlItem2.TextSize = New System.Drawing.Size(77, 16)
        '
        'LayoutControlGroup2
        '
        Me.LayoutControlGroup2.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup2.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup2.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup2.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup2.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup2.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.PermissionEditorGroup, Me.PermissionEditorSpace, Me.LayoutControlItem13})
        Me.LayoutControlGroup2.Location = New System.Drawing.Point(230, 295)
        Me.LayoutControlGroup2.Name = "LayoutControlGroup2"
        Me.LayoutControlGroup2.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.LayoutControlGroup2.Size = New System.Drawing.Size(726, 255)
        Me.LayoutControlGroup2.Text = "Kullanıcı Yetkileri"
        '
        'PermissionEditorGroup
        '
        Me.PermissionEditorGroup.GroupBordersVisible = False
        Me.PermissionEditorGroup.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem9, Me.LayoutControlItem10, Me.LayoutControlItem11, Me.LayoutControlItem12, Me.LayoutControlItem14, Me.LayoutOnayaGonder, Me.LayoutOnayla, Me.LayoutArsiv, Me.LayoutControlItem32})
        Me.PermissionEditorGroup.Location = New System.Drawing.Point(0, 0)
        Me.PermissionEditorGroup.Name = "PermissionEditorGroup"
        Me.PermissionEditorGroup.Padding = New DevExpress.XtraLayout.Utils.Padding(0, 0, 0, 0)
        Me.PermissionEditorGroup.Size = New System.Drawing.Size(694, 98)
        Me.PermissionEditorGroup.TextVisible = False
        '
        'LayoutControlItem9
        '
        Me.LayoutControlItem9.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlItem9.Control = Me.txtKullanici
        Me.LayoutControlItem9.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem9.MaxSize = New System.Drawing.Size(694, 26)
        Me.LayoutControlItem9.MinSize = New System.Drawing.Size(694, 26)
        Me.LayoutControlItem9.Name = "LayoutControlItem9"
        Me.LayoutControlItem9.Size = New System.Drawing.Size(694, 26)
        Me.LayoutControlItem9.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem9.Text = "Kullanıcı"
        Me.LayoutControlItem9.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem10
        '
        Me.LayoutControlItem10.Control = Me.ceSilme
        Me.LayoutControlItem10.Location = New System.Drawing.Point(316, 26)
        Me.LayoutControlItem10.MaxSize = New System.Drawing.Size(150, 34)
        Me.LayoutControlItem10.MinSize = New System.Drawing.Size(150, 34)
        Me.LayoutControlItem10.Name = "LayoutControlItem10"
        Me.LayoutControlItem10.Size = New System.Drawing.Size(150, 34)
        Me.LayoutControlItem10.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem10.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem10.TextVisible = False
        '
        'LayoutControlItem11
        '
        Me.LayoutControlItem11.Control = Me.ceOkuma
        Me.LayoutControlItem11.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem11.MaxSize = New System.Drawing.Size(140, 34)
        Me.LayoutControlItem11.MinSize = New System.Drawing.Size(140, 34)
        Me.LayoutControlItem11.Name = "LayoutControlItem11"
        Me.LayoutControlItem11.Size = New System.Drawing.Size(140, 34)
        Me.LayoutControlItem11.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem11.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem11.TextVisible = False
        '
        'LayoutControlItem12
        '
        Me.LayoutControlItem12.Control = Me.ceYazma
        Me.LayoutControlItem12.Location = New System.Drawing.Point(140, 26)
        Me.LayoutControlItem12.MaxSize = New System.Drawing.Size(176, 34)
        Me.LayoutControlItem12.MinSize = New System.Drawing.Size(176, 34)
        Me.LayoutControlItem12.Name = "LayoutControlItem12"
        Me.LayoutControlItem12.Size = New System.Drawing.Size(176, 34)
        Me.LayoutControlItem12.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem12.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem12.TextVisible = False
        '
        'LayoutControlItem14
        '
        Me.LayoutControlItem14.Control = Me.ceGoruntuleme
        Me.LayoutControlItem14.Location = New System.Drawing.Point(466, 26)
        Me.LayoutControlItem14.MaxSize = New System.Drawing.Size(228, 34)
        Me.LayoutControlItem14.MinSize = New System.Drawing.Size(228, 34)
        Me.LayoutControlItem14.Name = "LayoutControlItem14"
        Me.LayoutControlItem14.Size = New System.Drawing.Size(228, 34)
        Me.LayoutControlItem14.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem14.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem14.TextVisible = False
        '
        'LayoutOnayaGonder
        '
        Me.LayoutOnayaGonder.Control = Me.ceOnayaGonder
        Me.LayoutOnayaGonder.Location = New System.Drawing.Point(0, 60)
        Me.LayoutOnayaGonder.MaxSize = New System.Drawing.Size(140, 38)
        Me.LayoutOnayaGonder.MinSize = New System.Drawing.Size(140, 38)
        Me.LayoutOnayaGonder.Name = "LayoutOnayaGonder"
        Me.LayoutOnayaGonder.Size = New System.Drawing.Size(140, 38)
        Me.LayoutOnayaGonder.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutOnayaGonder.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutOnayaGonder.TextVisible = False
        '
        'ceOnayaGonder
        '
        Me.ceOnayaGonder.Location = New System.Drawing.Point(253, 398)
        Me.ceOnayaGonder.Name = "ceOnayaGonder"
        Me.ceOnayaGonder.Properties.Caption = "Onaya Gönder"
        Me.ceOnayaGonder.Size = New System.Drawing.Size(136, 20)
        Me.ceOnayaGonder.StyleController = Me.LayoutControl1
        Me.ceOnayaGonder.TabIndex = 44
        '
        'LayoutOnayla
        '
        Me.LayoutOnayla.Control = Me.ceOnayla
        Me.LayoutOnayla.Location = New System.Drawing.Point(140, 60)
        Me.LayoutOnayla.MaxSize = New System.Drawing.Size(176, 38)
        Me.LayoutOnayla.MinSize = New System.Drawing.Size(176, 38)
        Me.LayoutOnayla.Name = "LayoutOnayla"
        Me.LayoutOnayla.Size = New System.Drawing.Size(176, 38)
        Me.LayoutOnayla.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutOnayla.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutOnayla.TextVisible = False
        '
        'ceOnayla
        '
        Me.ceOnayla.Location = New System.Drawing.Point(393, 398)
        Me.ceOnayla.Name = "ceOnayla"
        Me.ceOnayla.Properties.Caption = "Onayla / Yürürlüğe Al"
        Me.ceOnayla.Size = New System.Drawing.Size(172, 20)
        Me.ceOnayla.StyleController = Me.LayoutControl1
        Me.ceOnayla.TabIndex = 45
        '
        'LayoutArsiv
        '
        Me.LayoutArsiv.Control = Me.ceArsiv
        Me.LayoutArsiv.Location = New System.Drawing.Point(316, 60)
        Me.LayoutArsiv.MaxSize = New System.Drawing.Size(150, 38)
        Me.LayoutArsiv.MinSize = New System.Drawing.Size(150, 38)
        Me.LayoutArsiv.Name = "LayoutArsiv"
        Me.LayoutArsiv.Size = New System.Drawing.Size(150, 38)
        Me.LayoutArsiv.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutArsiv.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutArsiv.TextVisible = False
        '
        'ceArsiv
        '
        Me.ceArsiv.Location = New System.Drawing.Point(569, 398)
        Me.ceArsiv.Name = "ceArsiv"
        Me.ceArsiv.Properties.Caption = "Arşivle / Geri Al"
        Me.ceArsiv.Size = New System.Drawing.Size(146, 20)
        Me.ceArsiv.StyleController = Me.LayoutControl1
        Me.ceArsiv.TabIndex = 46
        '
        'LayoutControlItem32
        '
        Me.LayoutControlItem32.Control = Me.BtnKullEkle
        Me.LayoutControlItem32.Location = New System.Drawing.Point(466, 60)
        Me.LayoutControlItem32.MaxSize = New System.Drawing.Size(228, 38)
        Me.LayoutControlItem32.MinSize = New System.Drawing.Size(228, 38)
        Me.LayoutControlItem32.Name = "LayoutControlItem32"
        Me.LayoutControlItem32.Size = New System.Drawing.Size(228, 38)
        Me.LayoutControlItem32.SizeConstraintsType = DevExpress.XtraLayout.SizeConstraintsType.Custom
        Me.LayoutControlItem32.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem32.TextVisible = False
        '
        'PermissionEditorSpace
        '
        Me.PermissionEditorSpace.AllowHotTrack = False
        Me.PermissionEditorSpace.Location = New System.Drawing.Point(694, 0)
        Me.PermissionEditorSpace.Name = "PermissionEditorSpace"
        Me.PermissionEditorSpace.Size = New System.Drawing.Size(10, 98)
        Me.PermissionEditorSpace.TextSize = New System.Drawing.Size(0, 0)
        '
        'LayoutControlItem13
        '
        Me.LayoutControlItem13.Control = Me.GridControl1
        Me.LayoutControlItem13.Location = New System.Drawing.Point(0, 98)
        Me.LayoutControlItem13.Name = "LayoutControlItem13"
        Me.LayoutControlItem13.Size = New System.Drawing.Size(704, 115)
        Me.LayoutControlItem13.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem13.TextVisible = False
        '
        'LayoutControlGroup1
        '
        Me.LayoutControlGroup1.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup1.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup1.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup1.CaptionImageOptions.Image = CType(resources.GetObject("LayoutControlGroup1.CaptionImageOptions.Image"), System.Drawing.Image)
        Me.LayoutControlGroup1.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem4, Me.LayoutControlItem8, Me.LayoutControlItem15, Me.LayoutControlItem17, Me.LayoutControlItem19, Me.LayoutControlItem20, Me.LayoutControlItem21, Me.LayoutControlItem22, Me.LayoutControlItem23, Me.LayoutControlItem24, Me.LayoutControlItem26, Me.LayoutControlItem29, Me.LayoutControlItem30, Me.LayoutControlItem25, Me.EmptySpaceItem1, Me.EmptySpaceItem4, Me.LayoutControlItem18, Me.LayoutControlItem16, Me.LayoutControlItem3, Me.LayoutControlItem7, Me.LayoutControlItem6, Me.LayoutControlItem5, Me.EmptySpaceItem6})
        Me.LayoutControlGroup1.Location = New System.Drawing.Point(230, 123)
        Me.LayoutControlGroup1.Name = "LayoutControlGroup1"
        Me.LayoutControlGroup1.Padding = New DevExpress.XtraLayout.Utils.Padding(8, 8, 8, 8)
        Me.LayoutControlGroup1.Size = New System.Drawing.Size(726, 172)
        Me.LayoutControlGroup1.Text = "Doküman Özel Kodları"
        '
        'LayoutControlItem4
        '
        Me.LayoutControlItem4.Control = Me.txtOA2
        Me.LayoutControlItem4.Location = New System.Drawing.Point(0, 26)
        Me.LayoutControlItem4.Name = "LayoutControlItem4"
        Me.LayoutControlItem4.Size = New System.Drawing.Size(253, 26)
        Me.LayoutControlItem4.Text = "Özel Kod 2"
        Me.LayoutControlItem4.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem8
        '
        Me.LayoutControlItem8.Control = Me.txtOA3
        Me.LayoutControlItem8.Location = New System.Drawing.Point(0, 52)
        Me.LayoutControlItem8.Name = "LayoutControlItem8"
        Me.LayoutControlItem8.Size = New System.Drawing.Size(253, 26)
        Me.LayoutControlItem8.Text = "Özel Kod 3"
        Me.LayoutControlItem8.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem15
        '
        Me.LayoutControlItem15.Control = Me.txtOA4
        Me.LayoutControlItem15.Location = New System.Drawing.Point(0, 78)
        Me.LayoutControlItem15.Name = "LayoutControlItem15"
        Me.LayoutControlItem15.Size = New System.Drawing.Size(253, 26)
        Me.LayoutControlItem15.Text = "Özel Kod 4"
        Me.LayoutControlItem15.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem17
        '
        Me.LayoutControlItem17.Control = Me.txtOA5
        Me.LayoutControlItem17.Location = New System.Drawing.Point(0, 104)
        Me.LayoutControlItem17.Name = "LayoutControlItem17"
        Me.LayoutControlItem17.Size = New System.Drawing.Size(253, 26)
        Me.LayoutControlItem17.Text = "Özel Kod 5"
        Me.LayoutControlItem17.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem19
        '
        Me.LayoutControlItem19.Control = Me.txtOA6
        Me.LayoutControlItem19.Location = New System.Drawing.Point(344, 0)
        Me.LayoutControlItem19.Name = "LayoutControlItem19"
        Me.LayoutControlItem19.Size = New System.Drawing.Size(254, 26)
        Me.LayoutControlItem19.Text = "Özel Kod 6"
        Me.LayoutControlItem19.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem20
        '
        Me.LayoutControlItem20.Control = Me.ceOA6
        Me.LayoutControlItem20.Location = New System.Drawing.Point(598, 0)
        Me.LayoutControlItem20.Name = "LayoutControlItem20"
        Me.LayoutControlItem20.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem20.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem20.TextVisible = False
        '
        'LayoutControlItem21
        '
        Me.LayoutControlItem21.Control = Me.txtOA7
        Me.LayoutControlItem21.Location = New System.Drawing.Point(344, 26)
        Me.LayoutControlItem21.Name = "LayoutControlItem21"
        Me.LayoutControlItem21.Size = New System.Drawing.Size(254, 26)
        Me.LayoutControlItem21.Text = "Özel Kod 7"
        Me.LayoutControlItem21.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem22
        '
        Me.LayoutControlItem22.Control = Me.txtOA8
        Me.LayoutControlItem22.Location = New System.Drawing.Point(344, 52)
        Me.LayoutControlItem22.Name = "LayoutControlItem22"
        Me.LayoutControlItem22.Size = New System.Drawing.Size(254, 26)
        Me.LayoutControlItem22.Text = "Özel Kod 8"
        Me.LayoutControlItem22.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem23
        '
        Me.LayoutControlItem23.Control = Me.txtOA9
        Me.LayoutControlItem23.Location = New System.Drawing.Point(344, 78)
        Me.LayoutControlItem23.Name = "LayoutControlItem23"
        Me.LayoutControlItem23.Size = New System.Drawing.Size(254, 26)
        Me.LayoutControlItem23.Text = "Özel Kod 9"
        Me.LayoutControlItem23.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem24
        '
        Me.LayoutControlItem24.Control = Me.txtOA10
        Me.LayoutControlItem24.Location = New System.Drawing.Point(344, 104)
        Me.LayoutControlItem24.Name = "LayoutControlItem24"
        Me.LayoutControlItem24.Size = New System.Drawing.Size(254, 26)
        Me.LayoutControlItem24.Text = "Özel Kod 10"
        Me.LayoutControlItem24.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem26
        '
        Me.LayoutControlItem26.Control = Me.ceOA7
        Me.LayoutControlItem26.Location = New System.Drawing.Point(598, 26)
        Me.LayoutControlItem26.Name = "LayoutControlItem26"
        Me.LayoutControlItem26.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem26.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem26.TextVisible = False
        '
        'LayoutControlItem29
        '
        Me.LayoutControlItem29.Control = Me.ceOA8
        Me.LayoutControlItem29.Location = New System.Drawing.Point(598, 52)
        Me.LayoutControlItem29.Name = "LayoutControlItem29"
        Me.LayoutControlItem29.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem29.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem29.TextVisible = False
        '
        'LayoutControlItem30
        '
        Me.LayoutControlItem30.Control = Me.ceOA9
        Me.LayoutControlItem30.Location = New System.Drawing.Point(598, 78)
        Me.LayoutControlItem30.Name = "LayoutControlItem30"
        Me.LayoutControlItem30.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem30.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem30.TextVisible = False
        '
        'LayoutControlItem25
        '
        Me.LayoutControlItem25.Control = Me.ceOA10
        Me.LayoutControlItem25.Location = New System.Drawing.Point(598, 104)
        Me.LayoutControlItem25.Name = "LayoutControlItem25"
        Me.LayoutControlItem25.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem25.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem25.TextVisible = False
        '
        'EmptySpaceItem1
        '
        Me.EmptySpaceItem1.AllowHotTrack = False
        Me.EmptySpaceItem1.Location = New System.Drawing.Point(327, 0)
        Me.EmptySpaceItem1.Name = "EmptySpaceItem1"
        Me.EmptySpaceItem1.Size = New System.Drawing.Size(17, 104)
        Me.EmptySpaceItem1.TextSize = New System.Drawing.Size(0, 0)
        '
        'EmptySpaceItem4
        '
        Me.EmptySpaceItem4.AllowHotTrack = False
        Me.EmptySpaceItem4.Location = New System.Drawing.Point(672, 0)
        Me.EmptySpaceItem4.Name = "EmptySpaceItem4"
        Me.EmptySpaceItem4.Size = New System.Drawing.Size(32, 130)
        Me.EmptySpaceItem4.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem4.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem18
        '
        Me.LayoutControlItem18.Control = Me.ceOA5
        Me.LayoutControlItem18.Location = New System.Drawing.Point(253, 104)
        Me.LayoutControlItem18.Name = "LayoutControlItem18"
        Me.LayoutControlItem18.Size = New System.Drawing.Size(74, 26)
        Me.LayoutControlItem18.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem18.TextVisible = False
        '
        'LayoutControlItem16
        '
        Me.LayoutControlItem16.Control = Me.ceOA4
        Me.LayoutControlItem16.Location = New System.Drawing.Point(253, 72)
        Me.LayoutControlItem16.Name = "LayoutControlItem16"
        Me.LayoutControlItem16.Size = New System.Drawing.Size(74, 32)
        Me.LayoutControlItem16.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem16.TextVisible = False
        '
        'LayoutControlItem3
        '
        Me.LayoutControlItem3.Control = Me.txtOA1
        Me.LayoutControlItem3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem3.Name = "LayoutControlItem3"
        Me.LayoutControlItem3.Size = New System.Drawing.Size(253, 26)
        Me.LayoutControlItem3.Text = "Özel Kod 1"
        Me.LayoutControlItem3.TextSize = New System.Drawing.Size(77, 13)
        '
        'LayoutControlItem7
        '
        Me.LayoutControlItem7.Control = Me.ceOA3
        Me.LayoutControlItem7.Location = New System.Drawing.Point(253, 48)
        Me.LayoutControlItem7.Name = "LayoutControlItem7"
        Me.LayoutControlItem7.Size = New System.Drawing.Size(74, 24)
        Me.LayoutControlItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem7.TextVisible = False
        '
        'LayoutControlItem6
        '
        Me.LayoutControlItem6.Control = Me.ceOA2
        Me.LayoutControlItem6.Location = New System.Drawing.Point(253, 24)
        Me.LayoutControlItem6.Name = "LayoutControlItem6"
        Me.LayoutControlItem6.Size = New System.Drawing.Size(74, 24)
        Me.LayoutControlItem6.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem6.TextVisible = False
        '
        'LayoutControlItem5
        '
        Me.LayoutControlItem5.Control = Me.ceOA1
        Me.LayoutControlItem5.Location = New System.Drawing.Point(253, 0)
        Me.LayoutControlItem5.Name = "LayoutControlItem5"
        Me.LayoutControlItem5.Size = New System.Drawing.Size(74, 24)
        Me.LayoutControlItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem5.TextVisible = False
        '
        'LayoutControlItem33
        '
        Me.LayoutControlItem33.Control = Me.StandaloneBarDockControl1
        Me.LayoutControlItem33.Location = New System.Drawing.Point(230, 0)
        Me.LayoutControlItem33.Name = "LayoutControlItem33"
        Me.LayoutControlItem33.Size = New System.Drawing.Size(726, 30)
        Me.LayoutControlItem33.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem33.TextVisible = False
        '
        'LayoutControlItem31
        '
        Me.LayoutControlItem31.Control = Me.txtPath
        Me.LayoutControlItem31.Location = New System.Drawing.Point(230, 80)
        Me.LayoutControlItem31.Name = "LayoutControlItem31"
        Me.LayoutControlItem31.Size = New System.Drawing.Size(671, 26)
        Me.LayoutControlItem31.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem31.TextVisible = False
        Me.LayoutControlItem31.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlGroup3
        '
        Me.LayoutControlGroup3.AppearanceGroup.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.LayoutControlGroup3.AppearanceGroup.Options.UseFont = True
        Me.LayoutControlGroup3.AppearanceItemCaption.Options.UseFont = True
        Me.LayoutControlGroup3.Items.AddRange(New DevExpress.XtraLayout.BaseLayoutItem() {Me.LayoutControlItem1, Me.EmptySpaceItem7})
        Me.LayoutControlGroup3.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlGroup3.Name = "LayoutControlGroup3"
        Me.LayoutControlGroup3.Padding = New DevExpress.XtraLayout.Utils.Padding(2, 2, 2, 2)
        Me.LayoutControlGroup3.Size = New System.Drawing.Size(230, 550)
        Me.LayoutControlGroup3.Text = "Klasör Seçimi"
        '
        'LayoutControlItem1
        '
        Me.LayoutControlItem1.Control = Me.TreeList1
        Me.LayoutControlItem1.Location = New System.Drawing.Point(0, 0)
        Me.LayoutControlItem1.Name = "LayoutControlItem1"
        Me.LayoutControlItem1.Size = New System.Drawing.Size(220, 503)
        Me.LayoutControlItem1.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem1.TextVisible = False
        '
        'EmptySpaceItem7
        '
        Me.EmptySpaceItem7.AllowHotTrack = False
        Me.EmptySpaceItem7.Location = New System.Drawing.Point(0, 503)
        Me.EmptySpaceItem7.Name = "EmptySpaceItem7"
        Me.EmptySpaceItem7.Size = New System.Drawing.Size(220, 17)
        Me.EmptySpaceItem7.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem7.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem35
        '
        Me.LayoutControlItem35.Control = Me.txtId
        Me.LayoutControlItem35.Location = New System.Drawing.Point(901, 80)
        Me.LayoutControlItem35.Name = "LayoutControlItem35"
        Me.LayoutControlItem35.Size = New System.Drawing.Size(55, 26)
        Me.LayoutControlItem35.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem35.TextVisible = False
        Me.LayoutControlItem35.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'LayoutControlItem37
        '
        Me.LayoutControlItem37.Control = Me.SeparatorControl1
        Me.LayoutControlItem37.Location = New System.Drawing.Point(230, 30)
        Me.LayoutControlItem37.Name = "LayoutControlItem37"
        Me.LayoutControlItem37.Size = New System.Drawing.Size(726, 24)
        Me.LayoutControlItem37.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem37.TextVisible = False
        '
        'LayoutControlItem36
        '
        Me.LayoutControlItem36.Control = Me.txtName
        Me.LayoutControlItem36.Location = New System.Drawing.Point(230, 106)
        Me.LayoutControlItem36.Name = "LayoutControlItem36"
        Me.LayoutControlItem36.Size = New System.Drawing.Size(726, 17)
        Me.LayoutControlItem36.Text = "Seçili Klasör"
        Me.LayoutControlItem36.TextSize = New System.Drawing.Size(77, 13)
        '
        'EmptySpaceItem3
        '
        Me.EmptySpaceItem3.AllowHotTrack = False
        Me.EmptySpaceItem3.Location = New System.Drawing.Point(0, 82)
        Me.EmptySpaceItem3.Name = "EmptySpaceItem3"
        Me.EmptySpaceItem3.Size = New System.Drawing.Size(694, 22)
        Me.EmptySpaceItem3.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem3.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem5
        '
        Me.EmptySpaceItem5.AllowHotTrack = False
        Me.EmptySpaceItem5.Location = New System.Drawing.Point(518, 46)
        Me.EmptySpaceItem5.Name = "EmptySpaceItem5"
        Me.EmptySpaceItem5.Size = New System.Drawing.Size(176, 10)
        Me.EmptySpaceItem5.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem5.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'EmptySpaceItem2
        '
        Me.EmptySpaceItem2.AllowHotTrack = False
        Me.EmptySpaceItem2.Location = New System.Drawing.Point(0, 0)
        Me.EmptySpaceItem2.Name = "EmptySpaceItem2"
        Me.EmptySpaceItem2.Size = New System.Drawing.Size(694, 20)
        Me.EmptySpaceItem2.TextSize = New System.Drawing.Size(0, 0)
        Me.EmptySpaceItem2.Visibility = DevExpress.XtraLayout.Utils.LayoutVisibility.Never
        '
        'TreeListColumn4
        '
        Me.TreeListColumn4.Caption = "TreeListColumn4"
        Me.TreeListColumn4.FieldName = "FolderName"
        Me.TreeListColumn4.Name = "TreeListColumn4"
        Me.TreeListColumn4.Visible = True
        Me.TreeListColumn4.VisibleIndex = 0
        '
        'CheckEdit12
        '
        Me.CheckEdit12.Location = New System.Drawing.Point(551, 141)
        Me.CheckEdit12.Name = "CheckEdit12"
        Me.CheckEdit12.Properties.Caption = "CheckEdit12"
        Me.CheckEdit12.Size = New System.Drawing.Size(103, 18)
        Me.CheckEdit12.TabIndex = 30
        '
        'LayoutControlItem27
        '
        Me.LayoutControlItem27.Control = Me.CheckEdit12
        Me.LayoutControlItem27.Location = New System.Drawing.Point(527, 48)
        Me.LayoutControlItem27.Name = "LayoutControlItem27"
        Me.LayoutControlItem27.Size = New System.Drawing.Size(107, 24)
        Me.LayoutControlItem27.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem27.TextVisible = False
        '
        'CheckEdit13
        '
        Me.CheckEdit13.Location = New System.Drawing.Point(551, 165)
        Me.CheckEdit13.Name = "CheckEdit13"
        Me.CheckEdit13.Properties.Caption = "CheckEdit13"
        Me.CheckEdit13.Size = New System.Drawing.Size(103, 18)
        Me.CheckEdit13.TabIndex = 31
        '
        'LayoutControlItem28
        '
        Me.LayoutControlItem28.Control = Me.CheckEdit13
        Me.LayoutControlItem28.Location = New System.Drawing.Point(527, 72)
        Me.LayoutControlItem28.Name = "LayoutControlItem28"
        Me.LayoutControlItem28.Size = New System.Drawing.Size(107, 48)
        Me.LayoutControlItem28.TextSize = New System.Drawing.Size(0, 0)
        Me.LayoutControlItem28.TextVisible = False
        '
        'BarButtonItem2
        '
        Me.BarButtonItem2.Caption = "Kaydet && Yeni"
        Me.BarButtonItem2.Id = 1
        Me.BarButtonItem2.Name = "BarButtonItem2"
        '
        'BarButtonItem3
        '
        Me.BarButtonItem3.Caption = "Vazgeç"
        Me.BarButtonItem3.Id = 2
        Me.BarButtonItem3.Name = "BarButtonItem3"
        '
        'TreeListColumn2
        '
        Me.TreeListColumn2.Caption = "TreeListColumn2"
        Me.TreeListColumn2.FieldName = "TreeListColumn2"
        Me.TreeListColumn2.Name = "TreeListColumn2"
        Me.TreeListColumn2.Visible = True
        Me.TreeListColumn2.VisibleIndex = 0
        '
        'TreeListColumn1
        '
        Me.TreeListColumn1.Caption = "TreeListColumn1"
        Me.TreeListColumn1.FieldName = "FolderName"
        Me.TreeListColumn1.Name = "TreeListColumn1"
        Me.TreeListColumn1.Visible = True
        Me.TreeListColumn1.VisibleIndex = 0
        '
        'EmptySpaceItem6
        '
        Me.EmptySpaceItem6.AllowHotTrack = False
        Me.EmptySpaceItem6.Location = New System.Drawing.Point(327, 104)
        Me.EmptySpaceItem6.Name = "EmptySpaceItem6"
        Me.EmptySpaceItem6.Size = New System.Drawing.Size(17, 26)
        Me.EmptySpaceItem6.TextSize = New System.Drawing.Size(0, 0)
        '
        'FrmFolderDef
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(976, 570)
        Me.Controls.Add(Me.LayoutControl1)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.IconOptions.Image = CType(resources.GetObject("FrmFolderDef.IconOptions.Image"), System.Drawing.Image)
        Me.Margin = New System.Windows.Forms.Padding(2, 1, 2, 1)
        Me.MinimumSize = New System.Drawing.Size(978, 600)
        Me.Name = "FrmFolderDef"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klasör Tanımları"
        CType(Me.LayoutControl1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.LayoutControl1.ResumeLayout(False)
        CType(Me.SeparatorControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TreeList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageCollection1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.secKullanici, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChEditOkuma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChEditYazma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChEditSilme, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemCheckEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btnDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.kullkod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtKullanici.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFolderName.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA2.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA3.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceSilme.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOkuma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceYazma.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA6.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtOA10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA7.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA8.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA9.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOA10.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceGoruntuleme.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TextEdit1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtId.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Root, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermissionEditorGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutOnayaGonder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOnayaGonder.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutOnayla, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceOnayla.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutArsiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ceArsiv.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PermissionEditorSpace, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlGroup3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit12.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CheckEdit13.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.LayoutControlItem28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BehaviorManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EmptySpaceItem6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
