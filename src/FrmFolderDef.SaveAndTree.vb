' Defines document folders and saves them. Each folder is a TFOLDER row, a set of per-user
' permission rows in TFOLYET, and a directory on disk named after its id under its parent's path.
' On load the form builds the permission table bound to GridView1, loads the active users into
' both user pickers, and seeds the tree with a single root node. AltKlasorleriYukle fills a node's
' children on request by matching numeric subdirectory names to TFOLDER ids. BtnKullEkle_Click
' merges the checkbox state into Dt. KlasorKaydet writes the folder, its permissions and its
' directory inside one transaction on the shared connection, then refreshes the tree and calls
' EskiKlasor with the saved id.
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SqlClient
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports ObredexCommon.Obredex.Views
Imports ObredexKaliteCommon.Islemler
Imports ObredexKaliteCommon.Obredex.Doc


Partial Public Class FrmFolderDef
    Inherits XtraForm

    ''' <summary>
    ''' Permission rows shown in GridView1. YetkiTablosunuHazirla adds the columns only once.
    ''' KlasorKaydet reads the rows back through the grid, not from this table directly.
    ''' </summary>
    Dim Dt As New DataTable
    Dim Msg As New Messages
    ''' <summary>
    ''' FormuTemizle pauses this tracker with Using TakibiDurdur while it resets every field. The
    ''' Using block ends the pause even if one of the assignments throws.
    ''' </summary>
    Dim kayitTakibi As New ObredexKaliteCommon.KayitDegisiklikTakibi(Me)
    ''' <summary>
    ''' True means KlasorKaydet writes no TFOLYET rows. EskiKlasor sets it to False for a folder
    ''' with rows of its own, as do BtnKullEkle_Click and the row delete button; FormuTemizle and
    ''' "Üstten Devral" set it back to True.
    ''' </summary>
    Private inheritPermissionSave As Boolean = True
    ''' <summary>
    ''' The one connection shared by every method in this file. BaglantiAc opens it and leaves it
    ''' open. The save transaction and the tree's readers both run on it, so only one reader may be
    ''' open at a time.
    ''' </summary>
    Dim Baglan As New SqlConnection(Command.Connection.ConnectionString)
    Dim Lay As New SaveRestore(LayoutPath, KulKod)

    ''' <summary>
    ''' Sets tooltips and tab order. The folder name is 0, the ten code/flag pairs take 1 to 20, the
    ''' user picker and permission boxes take 21 to 28, then come the button, the grid and the tree.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        txtFolderName.ToolTip = "Klasörün doküman listesinde görünecek adını giriniz."
        txtKullanici.ToolTip = "Yetki vermek veya mevcut yetkilerini güncellemek istediğiniz kullanıcıyı seçiniz."
        BtnKullEkle.ToolTip = "Seçili kullanıcıyı listeye ekler; kullanıcı zaten varsa yetkilerini günceller. Değişiklikleri Kaydet ile kaydediniz."
        GridControl1.AccessibleDescription = "Bir kullanıcının yetkilerini üst alana almak için satıra çift tıklayınız."
        txtName.ToolTip = "Ağaçta seçili klasör. Yeni Klasör bu klasörün altında oluşturulur."
        txtFolderName.TabIndex = 0
        Dim editler() As TextEdit = {txtOA1, txtOA2, txtOA3, txtOA4, txtOA5, txtOA6, txtOA7, txtOA8, txtOA9, txtOA10}
        Dim zorunlular() As CheckEdit = {ceOA1, ceOA2, ceOA3, ceOA4, ceOA5, ceOA6, ceOA7, ceOA8, ceOA9, ceOA10}
        For i As Integer = 0 To editler.Length - 1
            ' The two arrays are parallel and must stay the same length and order. For example, i
            ' = 0 gives txtOA1 1 and ceOA1 2, and i = 9 gives txtOA10 19 and ceOA10 20, which is
            ' why txtKullanici follows at 21.
            editler(i).TabIndex = 1 + i * 2
            zorunlular(i).TabIndex = 2 + i * 2
            editler(i).ToolTip = "Doküman girişinde gösterilecek özel kod başlığı. Kullanmayacaksanız boş bırakınız."
            zorunlular(i).ToolTip = "Bu alanın doküman kaydında doldurulmasını zorunlu yapar."
        Next
        txtKullanici.TabIndex = 21
        ceOkuma.TabIndex = 22
        ceYazma.TabIndex = 23
        ceSilme.TabIndex = 24
        ceGoruntuleme.TabIndex = 25
        ceOnayaGonder.TabIndex = 26
        ceOnayla.TabIndex = 27
        ceArsiv.TabIndex = 28
        ceOnayaGonder.ToolTip = "Yazma yetkisinden bağımsız olarak kayıtlı taslağı onaya gönderir. Okuma yetkisi de gerekir."
        ceOnayla.ToolTip = "Onay bekleyen dokümanı onaylar ve yürürlüğe alır. Okuma yetkisi de gerekir."
        ceArsiv.ToolTip = "Dokümanı arşivler veya arşivden geri alır. Kalıcı silme izni vermez."
        BtnKullEkle.TabIndex = 29
        GridControl1.TabIndex = 30
        TreeList1.TabIndex = 31
    End Sub

    Private Sub BaglantiAc()
        If Baglan.State <> ConnectionState.Open Then Baglan.Open()
    End Sub

    Private Sub YetkiTablosunuHazirla()
        ' This guard lets the method be called again without error. Adding a column name that
        ' already exists to a DataTable throws.
        If Dt.Columns.Count > 0 Then Return
        ' Keep this column order. BtnKullEkle_Click passes values to Dt.Rows.Add by position: the
        ' user code first, then the seven flags as listed here.
        Dt.Columns.Add("FOLYETKULKOD", GetType(String))
        Dt.Columns.Add("FOLYETOKUMA", GetType(Boolean))
        Dt.Columns.Add("FOLYETYAZMA", GetType(Boolean))
        Dt.Columns.Add("FOLYETSILME", GetType(Boolean))
        Dt.Columns.Add("FOLYETGORUNTULE", GetType(Boolean))
        Dt.Columns.Add("FOLYETONAYGONDER", GetType(Boolean))
        Dt.Columns.Add("FOLYETONAY", GetType(Boolean))
        Dt.Columns.Add("FOLYETARSIV", GetType(Boolean))
        GridControl1.DataSource = Dt
    End Sub

    ''' <summary>
    ''' Returns False for Nothing and DBNull and converts anything else. An unset cell therefore
    ''' saves as 0 instead of throwing, because Convert.ToBoolean rejects DBNull.
    ''' </summary>
    Private Function BoolDegeri(value As Object) As Boolean
        If value Is Nothing OrElse value Is DBNull.Value Then Return False
        Return Convert.ToBoolean(value)
    End Function

    ''' <summary>
    ''' Loads active users (KULFLAG = 1) from the master database, sorted by name. The same
    ''' DataTable is bound to txtKullanici and secKullanici, so both store KULKOD and display
    ''' KULADI.
    ''' </summary>
    Private Sub KullanicilariYukle()
        Dim cmd As New SqlCommand()
        cmd.Connection = Baglan
        cmd.CommandText = String.Format("SELECT KULKOD, KULADI FROM {0}..TKULDETAY WITH(NOLOCK) WHERE KULFLAG = 1 ORDER BY KULADI", MasterName)

        Dim da As New SqlDataAdapter(cmd)
        Dim tablo As New DataTable()
        da.Fill(tablo)

        txtKullanici.Properties.DataSource = tablo
        txtKullanici.Properties.ValueMember = "KULKOD"
        txtKullanici.Properties.DisplayMember = "KULADI"
        secKullanici.DataSource = tablo
        secKullanici.ValueMember = "KULKOD"
        secKullanici.DisplayMember = "KULADI"
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new-folder state. An empty txtId makes KlasorKaydet insert.
    ''' inheritPermissionSave goes back to True, so a save without adding a user writes no TFOLYET
    ''' rows.
    ''' </summary>
    Private Sub FormuTemizle()
        Using kayitTakibi.TakibiDurdur()
            inheritPermissionSave = True
            LayoutControlGroup2.Text = "Kullanıcı Yetkileri"
            btnInheritPermissions.Enabled = False
            txtFolderName.Text = ""
            txtId.Text = ""
            txtPath.Text = ""
            txtOA1.Text = ""
            txtOA2.Text = ""
            txtOA3.Text = ""
            txtOA4.Text = ""
            txtOA5.Text = ""
            txtOA6.Text = ""
            txtOA7.Text = ""
            txtOA8.Text = ""
            txtOA9.Text = ""
            txtOA10.Text = ""
            ceOA1.Checked = False
            ceOA2.Checked = False
            ceOA3.Checked = False
            ceOA4.Checked = False
            ceOA5.Checked = False
            ceOA6.Checked = False
            ceOA7.Checked = False
            ceOA8.Checked = False
            ceOA9.Checked = False
            ceOA10.Checked = False
            txtKullanici.EditValue = Nothing
            ceGoruntuleme.Checked = False
            ceOnayaGonder.Checked = False
            ceOnayla.Checked = False
            ceArsiv.Checked = False
            ceYazma.Checked = False
            ceOkuma.Checked = False
            ceSilme.Checked = False
            ' Clear removes the rows outright rather than marking them deleted, so no row-state
            ' leftovers carry over to the next folder.
            Dt.Rows.Clear()
            Bekle = False
        End Using
    End Sub

    ''' <summary>
    ''' Returns True only after the commit. It returns False when the grid row fails validation,
    ''' when the name is empty, or after a rollback for any exception inside the transaction.
    ''' </summary>
    Private Function KlasorKaydet() As Boolean
        ' Pushes a pending cell edit into Dt before the rows are read. If the current row fails
        ' validation, UpdateCurrentRow returns False and nothing touches the database.
        GridView1.CloseEditor()
        If Not GridView1.UpdateCurrentRow Then Return False

        If txtFolderName.Text.Trim = "" Then
            Msg.Mesaj("Lütfen klasör adı belirtiniz ...", True)
            txtFolderName.Focus()
            Return False
        End If

        BaglantiAc()
        ' An empty id means a new folder (0 leads to INSERT). Any other value is the id of the
        ' existing folder to update.
        Dim FolId As Integer = If(txtId.Text.Trim = "", 0, CInt(txtId.Text.Trim))
        Dim cmd As New SqlCommand()
        cmd.Connection = Baglan
        Dim Trans As SqlTransaction = Baglan.BeginTransaction
        cmd.Transaction = Trans
        Try
            Dim aktivite As New ObredexKaliteCommon.Obredex.Doc.Aktivite(cmd)
            ' These 22 folder parameters serve both the INSERT and the UPDATE. Only the update
            ' path adds @FOLID.
            cmd.Parameters.Clear()
            cmd.Parameters.AddWithValue("@FOLPATH", txtPath.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLNAME", txtFolderName.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE1", txtOA1.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE2", txtOA2.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE3", txtOA3.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE4", txtOA4.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE5", txtOA5.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE6", txtOA6.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE7", txtOA7.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE8", txtOA8.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE9", txtOA9.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIVATE10", txtOA10.Text.Trim)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG1", ceOA1.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG2", ceOA2.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG3", ceOA3.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG4", ceOA4.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG5", ceOA5.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG6", ceOA6.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG7", ceOA7.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG8", ceOA8.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG9", ceOA9.Checked)
            cmd.Parameters.AddWithValue("@FOLPRIFLAG10", ceOA10.Checked)

            ' For a new folder the batch returns SCOPE_IDENTITY as an int. That id then keys the
            ' permission rows, names the directory and goes into txtId.
            If FolId = 0 Then
                cmd.CommandText = "INSERT INTO " & SirketName & "..TFOLDER" & vbCrLf &
                              "(FOLPATH, FOLNAME, FOLPRIVATE1, FOLPRIVATE2, FOLPRIVATE3, FOLPRIVATE4, FOLPRIVATE5," & vbCrLf &
                              " FOLPRIVATE6, FOLPRIVATE7, FOLPRIVATE8, FOLPRIVATE9, FOLPRIVATE10, FOLPRIFLAG1, FOLPRIFLAG2, FOLPRIFLAG3, FOLPRIFLAG4, FOLPRIFLAG5," & vbCrLf &
                              " FOLPRIFLAG6, FOLPRIFLAG7, FOLPRIFLAG8, FOLPRIFLAG9, FOLPRIFLAG10)" & vbCrLf &
                              "VALUES" & vbCrLf &
                              "(@FOLPATH, @FOLNAME, @FOLPRIVATE1, @FOLPRIVATE2, @FOLPRIVATE3, @FOLPRIVATE4, @FOLPRIVATE5," & vbCrLf &
                              " @FOLPRIVATE6, @FOLPRIVATE7, @FOLPRIVATE8, @FOLPRIVATE9, @FOLPRIVATE10, @FOLPRIFLAG1, @FOLPRIFLAG2, @FOLPRIFLAG3, @FOLPRIFLAG4, @FOLPRIFLAG5," & vbCrLf &
                              " @FOLPRIFLAG6, @FOLPRIFLAG7, @FOLPRIFLAG8, @FOLPRIFLAG9, @FOLPRIFLAG10);" & vbCrLf &
                              "SELECT CAST(SCOPE_IDENTITY() AS INT)"
                FolId = CInt(cmd.ExecuteScalar)
                aktivite.SetAktivite(Enums.Modul.Dosya, Enums.AktiviteType.Ekleme, FolId, "", KulAdi & " Tarafından Oluşturuldu...", KulAdi & " Tarafından Oluşturuldu...", KulKod, Now)
            Else
                ' For an existing folder, every permission row is deleted first and re-inserted
                ' from the grid below. With inheritPermissionSave True nothing is re-inserted, so
                ' the folder keeps no rows of its own.
                cmd.Parameters.AddWithValue("@FOLID", FolId)
                cmd.CommandText = "DELETE FROM " & SirketName & "..TFOLYET WHERE FOLYETFOLID = @FOLID"
                cmd.ExecuteNonQuery()

                cmd.CommandText = "UPDATE " & SirketName & "..TFOLDER SET" & vbCrLf &
                              "FOLPATH = @FOLPATH," & vbCrLf &
                              "FOLNAME = @FOLNAME," & vbCrLf &
                              "FOLPRIVATE1 = @FOLPRIVATE1," & vbCrLf &
                              "FOLPRIVATE2 = @FOLPRIVATE2," & vbCrLf &
                              "FOLPRIVATE3 = @FOLPRIVATE3," & vbCrLf &
                              "FOLPRIVATE4 = @FOLPRIVATE4," & vbCrLf &
                              "FOLPRIVATE5 = @FOLPRIVATE5," & vbCrLf &
                              "FOLPRIVATE6 = @FOLPRIVATE6," & vbCrLf &
                              "FOLPRIVATE7 = @FOLPRIVATE7," & vbCrLf &
                              "FOLPRIVATE8 = @FOLPRIVATE8," & vbCrLf &
                              "FOLPRIVATE9 = @FOLPRIVATE9," & vbCrLf &
                              "FOLPRIVATE10 = @FOLPRIVATE10," & vbCrLf &
                              "FOLPRIFLAG1 = @FOLPRIFLAG1," & vbCrLf &
                              "FOLPRIFLAG2 = @FOLPRIFLAG2," & vbCrLf &
                              "FOLPRIFLAG3 = @FOLPRIFLAG3," & vbCrLf &
                              "FOLPRIFLAG4 = @FOLPRIFLAG4," & vbCrLf &
                              "FOLPRIFLAG5 = @FOLPRIFLAG5," & vbCrLf &
                              "FOLPRIFLAG6 = @FOLPRIFLAG6," & vbCrLf &
                              "FOLPRIFLAG7 = @FOLPRIFLAG7," & vbCrLf &
                              "FOLPRIFLAG8 = @FOLPRIFLAG8," & vbCrLf &
                              "FOLPRIFLAG9 = @FOLPRIFLAG9," & vbCrLf &
                              "FOLPRIFLAG10 = @FOLPRIFLAG10" & vbCrLf &
                              "WHERE FOLID = @FOLID"
                cmd.ExecuteNonQuery()
                aktivite.SetAktivite(Enums.Modul.Dosya, Enums.AktiviteType.Duzeltme, FolId, "", KulAdi & " Tarafından Düzenlendi...", KulAdi & " Tarafından Düzenlendi...", KulKod, Now)
            End If

            ' Drops the folder parameters. The same command is reused for each permission row, so
            ' each pass clears and re-adds its nine values.
            cmd.Parameters.Clear()
            cmd.CommandText = "INSERT INTO " & SirketName & "..TFOLYET" & vbCrLf &
                              "(FOLYETFOLID, FOLYETKULKOD, FOLYETOKUMA, FOLYETYAZMA, FOLYETSILME, FOLYETGORUNTULE, FOLYETONAYGONDER, FOLYETONAY, FOLYETARSIV)" & vbCrLf &
                              "VALUES" & vbCrLf &
                              "(@FOLYETFOLID, @FOLYETKULKOD, @FOLYETOKUMA, @FOLYETYAZMA, @FOLYETSILME, @FOLYETGORUNTULE, @FOLYETONAYGONDER, @FOLYETONAY, @FOLYETARSIV)"

            For i = 0 To GridView1.DataRowCount - 1
                ' The flag is tested inside the loop, so when it is True the loop exits on its
                ' first pass. With zero grid rows the loop body never runs at all.
                If inheritPermissionSave Then Exit For
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@FOLYETFOLID", FolId)
                cmd.Parameters.AddWithValue("@FOLYETKULKOD", GridView1.GetRowCellValue(i, "FOLYETKULKOD").ToString.Trim)
                cmd.Parameters.AddWithValue("@FOLYETOKUMA", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETOKUMA")))
                cmd.Parameters.AddWithValue("@FOLYETYAZMA", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETYAZMA")))
                cmd.Parameters.AddWithValue("@FOLYETSILME", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETSILME")))
                cmd.Parameters.AddWithValue("@FOLYETGORUNTULE", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETGORUNTULE")))
                cmd.Parameters.AddWithValue("@FOLYETONAYGONDER", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETONAYGONDER")))
                cmd.Parameters.AddWithValue("@FOLYETONAY", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETONAY")))
                cmd.Parameters.AddWithValue("@FOLYETARSIV", BoolDegeri(GridView1.GetRowCellValue(i, "FOLYETARSIV")))
                cmd.ExecuteNonQuery()
            Next

            ' The directory is named after the folder id, not its caption. For example, path
            ' "root\12" and id 57 give "root\12\57". AltKlasorleriYukle depends on this, because it
            ' looks up each directory name as a FOLID.
            Dim klasorYolu As String = System.IO.Path.Combine(txtPath.Text.Trim, FolId.ToString)

            ' The directory is created before Commit, so a failure here lands in the Catch and
            ' rolls back the database writes.
            If Not My.Computer.FileSystem.DirectoryExists(klasorYolu) Then
                My.Computer.FileSystem.CreateDirectory(klasorYolu)
            End If

            ' The new id goes into the form, so the next save of the same folder updates it
            ' instead of inserting it again.
            txtId.Text = FolId.ToString
            Trans.Commit()
            Bekle = False
            Msg.Mesaj(Msg.Saved, False)

            ' Re-reads the focused node's children from disk, so a folder inserted just now
            ' appears in the tree.
            If _Node IsNot Nothing Then AltKlasorleriYukle(_Node)
            ' A new folder's own node is focused, so its path box shows its parent, not the parent's.
            If _Node IsNot Nothing AndAlso CInt(_Node.GetValue(2)) <> FolId Then TreeList1.FocusedNode = If(_Node.Nodes.Cast(Of TreeListNode)().FirstOrDefault(Function(n) CInt(n.GetValue(2)) = FolId), _Node)
            ' Called last, after the tree refresh and any change of focus, with the id that was
            ' just saved.
            EskiKlasor(FolId)
            Return True
        Catch Ex As Exception
            ' The rollback has its own Try so that a failure there cannot replace the original
            ' exception that Msg.Hata reports.
            Try
                Trans.Rollback()
            Catch
            End Try
            Msg.Hata(Ex)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The order matters here. Grid layout and column widths are set before Dt is bound. The root
    ''' directory is ensured before it is read. The connection opens before users load, and the root
    ''' node is added last.
    ''' </summary>
    Private Sub FrmFolderDef_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim grd As New Grid(GridView1)
            grd.VeriListeAyar(50)
            Lay.EventObject(GridView1, MyBase.Name & "_Yetkiler")
            YetkiSutunlariniAyarla()
            YetkiTablosunuHazirla()
            ' Creates the root if it is missing, so the DirectoryInfo below and the first
            ' AltKlasorleriYukle call have a directory to read.
            If Not My.Computer.FileSystem.DirectoryExists(ObredexKaliteCommon.Islemler.geceliRoot) Then
                My.Computer.FileSystem.CreateDirectory(ObredexKaliteCommon.Islemler.geceliRoot)
            End If
            BaglantiAc()
            KullanicilariYukle()
            Dim kokKlasor = New System.IO.DirectoryInfo(ObredexKaliteCommon.Islemler.geceliRoot)
            ' Node values are caption, full path and id. The 0 id is what lets AltKlasorleriYukle
            ' recognise the root.
            TreeList1.AppendNode(New Object() {kokKlasor.Name, kokKlasor.FullName, 0}, 0, -1)
        Catch Ex As Exception
            Msg.Hata(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Pairs each column with the width at the same index. For example, GridColumn1 gets 150,
    ''' ColumnArsiv 120 and GridColumn7 40. If any column is Nothing, the method returns at once,
    ''' leaving later columns and both view options unset.
    ''' </summary>
    Private Sub YetkiSutunlariniAyarla()
        Dim columns() As GridColumn = {GridColumn1, GridColumn3, GridColumn4, GridColumn5, GridColumn6, ColumnOnayaGonder, ColumnOnayla, ColumnArsiv, GridColumn7}
        Dim minWidths() As Integer = {150, 70, 70, 70, 105, 105, 85, 120, 40}
        Dim totalWidth As Integer = 0
        For i As Integer = 0 To columns.Length - 1
            If columns(i) Is Nothing Then Return
            columns(i).MinWidth = minWidths(i)
            columns(i).Width = minWidths(i)
            If columns(i).Visible Then totalWidth += minWidths(i)
        Next
        ' With auto width off, the fixed widths hold. With no new-item row, rows can only come
        ' from BtnKullEkle_Click.
        GridView1.OptionsView.ColumnAutoWidth = False
        GridView1.OptionsView.NewItemRowPosition = NewItemRowPosition.None
    End Sub

    ''' <summary>
    ''' Rebuilds a node's children from its directory. Node value 0 is the caption, 1 is the full
    ''' path and 2 is the id. The old children are cleared first, so repeated calls do not duplicate
    ''' them.
    ''' </summary>
    Public Sub AltKlasorleriYukle(node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            If node Is Nothing Then Return

            node.Nodes.Clear()
            Dim klasorYolu As String = node.GetValue(1).ToString
            ' A directory that is missing leaves the node with no children, because they were
            ' already cleared above.
            If Not System.IO.Directory.Exists(klasorYolu) Then Return

            Dim directories As String() = System.IO.Directory.GetDirectories(klasorYolu)
            Dim klasorBilgisi = New System.IO.DirectoryInfo(klasorYolu)
            Dim sira As Integer = 1
            ' A subdirectory with the node's own name is skipped: its id, or the directory name
            ' for the root's 0. For example, a node with id 57 at "root\12\57" ignores a child
            ' directory also named "57".
            Dim secKlasorAdi As String = klasorBilgisi.Name.Trim
            If node.GetValue(2) IsNot Nothing AndAlso node.GetValue(2).ToString.Trim <> "" AndAlso node.GetValue(2).ToString.Trim <> "0" Then
                secKlasorAdi = node.GetValue(2).ToString.Trim
            End If
            ' Names are compared after Trim and case-insensitively. Two directories "57" and "57 "
            ' both trim to "57", so only the first becomes a node.
            Dim eklenenKlasorAdlari As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            BaglantiAc()
            Dim cmd As New SqlCommand
            cmd.Connection = Baglan
            Dim rd As SqlDataReader = Nothing
            For Each klasor In directories
                klasorBilgisi = New System.IO.DirectoryInfo(klasor)
                Dim klasorAdi As String = klasorBilgisi.Name.Trim
                If klasorAdi = secKlasorAdi Then
                    Continue For
                End If
                If Not eklenenKlasorAdlari.Add(klasorAdi) Then
                    Continue For
                End If
                ' A name that is not a number matches no FOLID, so it is skipped before the query.
                If Not Integer.TryParse(klasorAdi, Nothing) Then Continue For
                cmd.CommandText = String.Format("SELECT * FROM {0}..TFOLDER WHERE FOLID = @FOLID", SirketName)
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@FOLID", klasorAdi)
                rd = cmd.ExecuteReader
                If rd.Read Then
                    Dim klasorBaslik As String = rd("FOLNAME").ToString.Trim
                    ' The reader is closed before the node is appended and before the next
                    ' ExecuteReader, in both branches, because the shared connection holds only
                    ' one open reader.
                    rd.Close()
                    ' A child stores its id as the directory-name string, while the root stores
                    ' the integer 0. KlasorKaydet reads it with CInt, and the check above reads it
                    ' with ToString.
                    Dim child As TreeListNode = TreeList1.AppendNode(New Object() {klasorBaslik, klasorBilgisi.FullName, klasorBilgisi.Name}, node, sira)
                    child.ImageIndex = 1
                    child.SelectImageIndex = 0
                    sira = sira + 1
                Else
                    rd.Close()
                End If
            Next
        Catch Ex As Exception
            Msg.Hata(Ex)
        End Try
    End Sub

    ''' <summary>
    ''' Adds the selected user to Dt, or updates that user if already listed. The user code is read
    ''' from the selected lookup row's KULKOD.
    ''' </summary>
    Private Sub BtnKullEkle_Click(sender As Object, e As EventArgs) Handles BtnKullEkle.Click
        Try
            If txtKullanici.EditValue Is Nothing Then
                Msg.Mesaj("Lütfen Kullanıcı Seçimi Yapınız ...", True)
                txtKullanici.Focus()
                Return
            End If
            Dim seciliSatir As DataRowView = TryCast(txtKullanici.GetSelectedDataRow(), DataRowView)
            If seciliSatir Is Nothing Then
                Msg.Mesaj("Seçilen kullanıcı bilgisi okunamadı ...", True)
                Return
            End If
            Dim kullanici As String = seciliSatir("KULKOD").ToString.Trim

            ' Any add or update switches the save to write this folder's own rows, and the group
            ' caption says so.
            Bekle = True
            inheritPermissionSave = False
            LayoutControlGroup2.Text = "Kullanıcı Yetkileri — Bu klasöre özel (Kaydet ile uygulanır)"
            For i As Integer = 0 To Dt.Rows.Count - 1
                ' A row removed with the grid's delete button stays in Dt, marked deleted, until saved.
                If Dt(i).RowState = DataRowState.Deleted Then Continue For
                ' Codes are compared after Trim. A match overwrites all seven flags from the
                ' checkboxes. For example, a user with read and write, and only Okuma checked,
                ' ends with write False.
                If kullanici = Dt(i).Item("FOLYETKULKOD").ToString.Trim Then
                    Dt(i).Item("FOLYETOKUMA") = ceOkuma.Checked
                    Dt(i).Item("FOLYETYAZMA") = ceYazma.Checked
                    Dt(i).Item("FOLYETSILME") = ceSilme.Checked
                    Dt(i).Item("FOLYETGORUNTULE") = ceGoruntuleme.Checked
                    Dt(i).Item("FOLYETONAYGONDER") = ceOnayaGonder.Checked
                    Dt(i).Item("FOLYETONAY") = ceOnayla.Checked
                    Dt(i).Item("FOLYETARSIV") = ceArsiv.Checked
                    ' AcceptChanges also removes rows marked deleted. The method returns right
                    ' after it, so the loop never indexes rows that were just removed.
                    Dt.AcceptChanges()
                    txtKullanici.EditValue = Nothing
                    ceOkuma.Checked = False
                    ceYazma.Checked = False
                    ceSilme.Checked = False
                    ceGoruntuleme.Checked = False
                    ceOnayaGonder.Checked = False
                    ceOnayla.Checked = False
                    ceArsiv.Checked = False
                    Msg.Mesaj("Kullanıcı yetkileri güncellendi ...", False)
                    Return
                End If
            Next
            ' No match was found, so a new row is appended, with values in the column order of
            ' YetkiTablosunuHazirla.
            Dt.Rows.Add(kullanici, ceOkuma.Checked, ceYazma.Checked, ceSilme.Checked,
                        ceGoruntuleme.Checked, ceOnayaGonder.Checked, ceOnayla.Checked,
                        ceArsiv.Checked)
            Dt.AcceptChanges()
            ' Both paths clear the picker and the boxes, so the next user starts with no
            ' permissions checked.
            txtKullanici.EditValue = Nothing
            ceOkuma.Checked = False
            ceYazma.Checked = False
            ceSilme.Checked = False
            ceGoruntuleme.Checked = False
            ceOnayaGonder.Checked = False
            ceOnayla.Checked = False
            ceArsiv.Checked = False
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
