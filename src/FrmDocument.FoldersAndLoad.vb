' Lists the permitted folders, applies the user's folder rights to the form, reads revision notes
' and activity history from the company database, sizes grid columns, runs form start-up, and
' archives or previews the selected document. KlasorYetkileriniUygula stores the current folder's
' rights in _aktifKlasorYetkisi and then calls DurumaGoreEkranAyarla. The detail loaders, the
' archive routine and the preview routine all check that stored value, so the rights must be
' refreshed before those gates are evaluated. _revizyonModu and _yeniDosyaSecildi are shared flags
' that lock or unlock buttons and fields. Every query prefixes its tables with
' Islemler.SirketName.
Imports DevExpress.Utils
Imports ObredexCommon

Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Folder Operations"

    ' KlasorKayitlariniGetir: Klasör kayıtlarını getir
    Private Function KlasorKayitlariniGetir(ustYol As String) As DataTable
        ' The schema is built before any check, so callers always get the same twelve columns,
        ' even when the method returns early with no rows.
        Dim klasorKayitlari As New DataTable
        klasorKayitlari.Columns.Add("FOLID", GetType(String))
        klasorKayitlari.Columns.Add("FOLNAME", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE1", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE2", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE3", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE4", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE5", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE6", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE7", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE8", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE9", GetType(String))
        klasorKayitlari.Columns.Add("FOLPRIVATE10", GetType(String))

        ' A missing parent path gives an empty table, and no database connection is opened.
        If System.IO.Directory.Exists(ustYol) = False Then Return klasorKayitlari
        Using cn As New SqlClient.SqlConnection(Baglan.ConnectionString)
            cn.Open()
            Using cm As New SqlClient.SqlCommand
                cm.Connection = cn
                cm.CommandText = $"SELECT T1.FOLID,
        T1.FOLNAME,
        T1.FOLPRIVATE1,
        T1.FOLPRIVATE2,
        T1.FOLPRIVATE3,
        T1.FOLPRIVATE4,
        T1.FOLPRIVATE5,
        T1.FOLPRIVATE6,
        T1.FOLPRIVATE7,
        T1.FOLPRIVATE8,
        T1.FOLPRIVATE9,
        T1.FOLPRIVATE10
 FROM {Islemler.SirketName}..TFOLDER T1 WITH(NOLOCK)
 WHERE T1.FOLID = @FOLID
"

                ' The parameter is created once and its value is replaced for each subfolder, so
                ' one command serves the whole loop.
                cm.Parameters.Add("@FOLID", SqlDbType.VarChar, 40)
                cm.Parameters.AddWithValue("@KULKOD", Islemler.KulKod)

                ' Each subfolder whose trimmed name is an integer is looked up as a FOLID. Each
                ' lookup is a separate query on the same open connection.
                For Each dr As String In System.IO.Directory.GetDirectories(ustYol)
                    Dim di = New System.IO.DirectoryInfo(dr)
                    Dim sonKlasor = di.Name
                    sonKlasor = sonKlasor.Trim
                    ' A name that is not a number matches no FOLID, so it is skipped before the query.
                    If Not Integer.TryParse(sonKlasor, Nothing) Then Continue For
                    cm.Parameters("@FOLID").Value = sonKlasor
                    ' A fresh adapter and table per folder mean Rows(0) always belongs to the
                    ' folder being checked.
                    Dim da As New SqlClient.SqlDataAdapter(cm)
                    Dim dt1 As New DataTable
                    da.Fill(dt1)
                    If dt1.Rows.Count > 0 Then
                        ' Rights are resolved per folder. Any of the six working rights makes the
                        ' folder visible.
                        Dim klasorYetkisi = KlasorYetkisiniGetir(CInt(dt1.Rows(0)("FOLID")))
                        Dim yetkiliKlasor = klasorYetkisi.Okuma OrElse klasorYetkisi.Yazma OrElse klasorYetkisi.Silme _
                            OrElse klasorYetkisi.Goruntuleme OrElse klasorYetkisi.OnayaGonderme OrElse klasorYetkisi.Onaylama

                        ' A folder where the user holds only the archive right is still listed.
                        ' ImportRow copies the row, and the matching column names carry the values
                        ' across.
                        If yetkiliKlasor OrElse klasorYetkisi.Arsivleme Then klasorKayitlari.ImportRow(dt1.Rows(0))
                    End If
                Next
            End Using
        End Using

        Return klasorKayitlari
    End Function

    ''' <summary>
    ''' Maps the inherited user permission for the folder onto a KlasorYetkiBilgisi. YetkiKaydiVar
    ''' is true only when SourceId reports a positive id for the folder.
    ''' </summary>
    Private Function KlasorYetkisiniGetir(folderId As Integer) As KlasorYetkiBilgisi
        Dim yetkiMiras = FolderPermissions()
        Dim yetki = yetkiMiras.UserPermission(folderId, Islemler.KulKod)
        Return New KlasorYetkiBilgisi With {
            .Okuma = yetki.FOLYETOKUMA,
            .Yazma = yetki.FOLYETYAZMA,
            .Silme = yetki.FOLYETSILME,
            .Goruntuleme = yetki.FOLYETGORUNTULE,
            .OnayaGonderme = yetki.FOLYETONAYGONDER,
            .Onaylama = yetki.FOLYETONAY,
            .Arsivleme = yetki.FOLYETARSIV,
            .YetkiKaydiVar = (yetkiMiras.SourceId(folderId) > 0)
        }
    End Function

    Private Sub KlasorYetkileriniUygula()
        ' Reset before the rights are re-read for the folder shown in lblFolderID.
        folderPermissionSnapshot = Nothing

        ' A caption that cannot be parsed gives folder 0, and rights are then read for that id.
        Dim folderId = ParseIntDeger(lblFolderID.Caption, 0)
        _aktifKlasorYetkisi = KlasorYetkisiniGetir(folderId)
        ' Without read rights the three grids are emptied, while trace details still reload.
        ' DurumaGoreEkranAyarla runs in both cases, so the buttons follow the new rights.
        If Not _aktifKlasorYetkisi.Okuma Then
            GridControl1.DataSource = Nothing
            GridControl2.DataSource = Nothing
            GridControl3.DataSource = Nothing
            LoadTraceDetails()
        End If
        DurumaGoreEkranAyarla()
    End Sub

    ''' <summary>
    ''' Returns an empty string when no positive reference number resolves or the revision is blank.
    ''' Otherwise it returns the newest type-3 activity note for that revision.
    ''' </summary>
    Private Function MevcutRevizyonNotunuGetir(docId As Integer, docBagId As Integer, revNo As String) As String
        Dim dosyaReferansNo = DosyaReferansNoGetir(docId, docBagId)
        If dosyaReferansNo <= 0 OrElse revNo.Trim = "" Then Return String.Empty
        Using cn As New SqlClient.SqlConnection(Baglan.ConnectionString)
            cn.Open()
            Using cm As New SqlClient.SqlCommand()
                cm.Connection = cn
                ' An activity matches if its reference is the resolved number itself, or belongs
                ' to a document whose id is docId, or whose DOCBAGID equals the reference. Ties on
                ' DOCAKTILKTAR are broken by the highest activity id.
                cm.CommandText = $"SELECT TOP 1 DOCAKTACIKLAMA
 FROM {Islemler.SirketName}..TDOCAKT WITH(NOLOCK)
 WHERE (
       DOCAKTREFNO=@DOCAKTREFNO
       OR DOCAKTREFNO IN (
           SELECT T1.DOCID
           FROM {Islemler.SirketName}..TDOCUMENT T1 WITH(NOLOCK)
           WHERE T1.DOCID=@DOCID OR ISNULL(T1.DOCBAGID,0)=@DOCAKTREFNO
       )
   )
   AND DOCAKTREVNO=@DOCAKTREVNO
   AND DOCAKTTIPI=@DOCAKTTIPI
 ORDER BY DOCAKTILKTAR DESC, DOCKAKTID DESC"
                cm.Parameters.AddWithValue("@DOCAKTREFNO", dosyaReferansNo)
                cm.Parameters.AddWithValue("@DOCID", docId)
                cm.Parameters.AddWithValue("@DOCAKTREVNO", revNo.Trim)
                cm.Parameters.AddWithValue("@DOCAKTTIPI", 3)
                ' ExecuteScalar gives Nothing when no row matches and DBNull when the column is
                ' null. Both yield an empty string.
                Dim result = cm.ExecuteScalar
                If result Is Nothing OrElse IsDBNull(result) Then Return String.Empty
                Return result.ToString.Trim
            End Using
        End Using

    End Function

    ''' <summary>
    ''' The result is the stored revision note trimmed, or empty when none exists; mevcutAciklama
    ''' does not change the outcome.
    ''' </summary>
    Private Function RevizyonNotuGorunumuGetir(docId As Integer, docBagId As Integer, revNo As String, mevcutAciklama As String) As String
        Dim revizyonNotu = MevcutRevizyonNotunuGetir(docId, docBagId, revNo)
        If revizyonNotu.Trim <> "" Then Return revizyonNotu.Trim

        Return String.Empty
    End Function

    Private Function GridAciklamasiGetir(docId As Integer, revNo As String, mevcutAciklama As String) As String
        Return mevcutAciklama.Trim
    End Function

    ''' <summary>
    ''' The chain id is the bag id when it is positive, otherwise the document's own id. For
    ''' example, docId 57 with docBagId 12 gives 12, and with docBagId 0 gives 57.
    ''' </summary>
    Private Function DokumanZincirIdGetir(docId As Integer, docBagId As Integer) As Integer
        If docBagId > 0 Then Return docBagId
        Return docId
    End Function

    ''' <summary>
    ''' An empty grid switches the form to new-entry mode through Yeni. Otherwise the row with the
    ''' given DOCID is focused, or row 0 when docId is 0 or not found.
    ''' </summary>
    Private Sub GriddeDokumanaOdaklan(Optional docId As Integer = 0)
        Try
            If GridView1.DataRowCount <= 0 Then
                Yeni()
                Return
            End If

            Dim rowHandle As Integer = 0

            If docId > 0 Then
                For i As Integer = 0 To GridView1.DataRowCount - 1
                    ' A null cell is read as "0", so it can never match a positive docId.
                    Dim rowDocId = ParseIntDeger(If(GridView1.GetRowCellValue(i, "DOCID"), "0").ToString(), 0)
                    If rowDocId = docId Then
                        rowHandle = i
                        Exit For
                    End If
                Next
            End If

            ' The flag stays raised only while focus and selection change. The details are then
            ' loaded once by the explicit call below.
            _ortaGridYukleniyor = True
            GridView1.ClearSelection()
            GridView1.FocusedRowHandle = rowHandle
            GridView1.SelectRow(rowHandle)
            GridView1.MakeRowVisible(rowHandle)
            _ortaGridYukleniyor = False

            ' Doğrudan detay verilerini yükle
            SeciliDokumanBilgileriniYukle()
        Catch ex As Exception
            ' The flag is lowered here as well, so an exception cannot leave it set.
            _ortaGridYukleniyor = False
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Only the grid for the visible tab is loaded. Tabs not listed here load nothing.
    ''' </summary>
    Private Sub SeciliSekmeyeGoreDetayGridleriniYukle()
        ' Yetersiz yetkide detay gridlerini güvenli şekilde temizle
        If Not _aktifKlasorYetkisi.Okuma Then
            GridControl2.DataSource = Nothing
            GridControl3.DataSource = Nothing
            Return
        End If

        If txtDocID.Text.Trim = "" OrElse txtDocID.Text.Trim = "0" Then
            GridControl2.DataSource = Nothing
            GridControl3.DataSource = Nothing
            Return
        End If

        If TabPane1.SelectedPage Is TabNavigationPage5 Then
            AktiviteleriYukle()
        ElseIf TabPane1.SelectedPage Is TabNavigationPage3 Then
            OncekiSurumleriYukle()
        ElseIf TabPane1.SelectedPage Is TabNavigationPage2 Then
            LoadLinkedDocuments()
        ElseIf TabPane1.SelectedPage Is TabDocumentDistribution Then
            LoadDistribution()
        ElseIf TabPane1.SelectedPage Is TabDocumentIdentity OrElse TabPane1.SelectedPage Is TabDocumentReview Then
            LoadTraceDetails()
        End If
    End Sub

    ' Aktiviteleri Yükle
    Private Sub AktiviteleriYukle()
        ' The read-right and document-id guards repeat here because this routine can be called
        ' without going through the tab dispatcher.
        If Not _aktifKlasorYetkisi.Okuma Then
            GridControl2.DataSource = Nothing
            Return
        End If
        If txtDocID.Text.Trim = "" OrElse txtDocID.Text.Trim = "0" Then
            GridControl2.DataSource = Nothing
            Return
        End If
        Dim dt As New DataTable
        Dim docId = ParseIntDeger(txtDocID.Text, 0)
        Dim docBagId = ParseIntDeger(txtDocBagId.Text, 0)
        Dim dosyaReferansNo = DosyaReferansNoGetir(docId, docBagId)
        ' Aktiviteleri getir: aile zinciri üzerinden ve DOCAKTMODUL=1 kısıtıyla
        Using cn As New SqlClient.SqlConnection(Baglan.ConnectionString)
            cn.Open()
            Using cm As New SqlClient.SqlCommand
                cm.Connection = cn
                ' Only rows with DOCAKTMODUL=1 are returned. These are activities on the reference
                ' number itself, or on any document whose chain id equals it. The chain id is
                ' DOCBAGID, or the document's own id when DOCBAGID is null or 0.
                cm.CommandText = $"SELECT A.*,
 CAST(A.DOCAKTILKKULKOD AS varchar(40)) AS DOCAKTILKKULKOD
 FROM {Islemler.SirketName}..TDOCAKT A WITH(NOLOCK)
 WHERE A.DOCAKTMODUL=1
   AND (
       A.DOCAKTREFNO=@DOCAKTREFNO
       OR A.DOCAKTREFNO IN (
           SELECT T1.DOCID
           FROM {Islemler.SirketName}..TDOCUMENT T1 WITH(NOLOCK)
           WHERE ISNULL(NULLIF(T1.DOCBAGID,0),T1.DOCID)=@DOCAKTREFNO
       )
   )
 ORDER BY A.DOCAKTILKTAR DESC, A.DOCKAKTID DESC"
                cm.Parameters.AddWithValue("@DOCAKTREFNO", dosyaReferansNo)
                Using da As New SqlClient.SqlDataAdapter(cm)
                    da.Fill(dt)
                End Using
            End Using
        End Using
        ' Aktivite tip kodlarını normalize et
        For i As Integer = 0 To dt.Rows.Count - 1
            ' Type codes are normalized in the table before binding, so the grid and
            ' DescribeActivities both see the normalized value.
            dt.Rows(i)("DOCAKTTIPI") = ObredexKaliteCommon.Obredex.Doc.Enums.NormalizeAktiviteTypeKod(dt.Rows(i)("DOCAKTTIPI"))
        Next
        GridControl2.DataSource = dt
        DokumanIzlenebilirlik.DescribeActivities(dt)
        ListeSutunlariniAyarla(GridView2)
    End Sub

    ''' <summary>
    ''' Stores the mode in _revizyonModu, which DurumaGoreEkranAyarla reads. Revision mode makes the
    ''' note editable with a bold dark-red caption and jumps to TabNavigationPage1.
    ''' </summary>
    Private Sub RevizyonNotuAlaniAyarla(revizyonModu As Boolean)
        _revizyonModu = revizyonModu
        If revizyonModu Then
            LayoutControlItem3.Text = "Doküman Açıklaması"
            LayoutControlRevizyonNotu.Text = "Revizyon Notu"
            txtDocDesc.ToolTip = "Dokümanın genel açıklamasını giriniz."
            LayoutControlRevizyonNotu.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
            LayoutControlRevizyonNotu.AppearanceItemCaption.ForeColor = System.Drawing.Color.DarkRed
            LayoutControlRevizyonNotu.AppearanceItemCaption.Options.UseFont = True
            LayoutControlRevizyonNotu.AppearanceItemCaption.Options.UseForeColor = True
            txtRevizyonNotu.Enabled = True
            txtRevizyonNotu.Properties.ReadOnly = False
            txtRevizyonNotu.Properties.UseReadOnlyAppearance = False
            txtRevizyonNotu.Properties.Appearance.BackColor = System.Drawing.Color.White
            txtRevizyonNotu.Properties.Appearance.Options.UseBackColor = True
            txtRevizyonNotu.ToolTip = "Revizyonda yapılan değişikliği bu alana yazınız."
            TabPane1.SelectedPage = TabNavigationPage1
            LayoutControl1.Refresh()
            txtRevizyonNotu.Refresh()
            Return
        End If

        ' Outside revision mode the field only shows the last note. It stays enabled but
        ' read-only, on a pale yellow background.
        LayoutControlItem3.Text = "Doküman Açıklaması"
        LayoutControlRevizyonNotu.Text = "Son Revizyon Notu"
        txtDocDesc.ToolTip = "Dokümanın genel açıklamasını giriniz."
        LayoutControlRevizyonNotu.AppearanceItemCaption.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        LayoutControlRevizyonNotu.AppearanceItemCaption.ForeColor = System.Drawing.Color.DimGray
        LayoutControlRevizyonNotu.AppearanceItemCaption.Options.UseFont = True
        LayoutControlRevizyonNotu.AppearanceItemCaption.Options.UseForeColor = True
        txtRevizyonNotu.Enabled = True
        txtRevizyonNotu.Properties.ReadOnly = True
        txtRevizyonNotu.Properties.UseReadOnlyAppearance = True
        txtRevizyonNotu.Properties.Appearance.BackColor = System.Drawing.Color.FromArgb(255, 251, 230)
        txtRevizyonNotu.Properties.Appearance.Options.UseBackColor = True
        txtRevizyonNotu.ToolTip = "Bu alan sadece son revizyon notunu gösterir."
        LayoutControl1.Refresh()
        txtRevizyonNotu.Refresh()
    End Sub
#End Region

#Region "Load"

    ''' <summary>
    ''' Key is the form name, an underscore and the view name. The same key is given to the common
    ''' Grid helper at load.
    ''' </summary>
    Private Function GridLayoutKey(view As DevExpress.XtraGrid.Views.Grid.GridView) As String
        Return Name & "_" & view.Name
    End Function

    ''' <summary>
    ''' With no layout folder configured, no saved layout is assumed.
    ''' </summary>
    Private Function GridLayoutKaydiVar(view As DevExpress.XtraGrid.Views.Grid.GridView) As Boolean
        If String.IsNullOrWhiteSpace(Islemler.LayoutPath) Then Return False
        ' File name is user code, key and view name joined by underscores. For user ABC and key K
        ' on GridView1 this gives ABC_K_GridView1.
        Dim path = IO.Path.Combine(Islemler.LayoutPath, Islemler.KulKod & "_" & GridLayoutKey(view) & "_" & view.Name)
        Return IO.File.Exists(path)
    End Function

    Private Sub ListeSutunlariniAyarla(view As DevExpress.XtraGrid.Views.Grid.GridView)
        view.OptionsView.RowAutoHeight = False
        view.RowHeight = 26
        view.ColumnPanelRowHeight = 30
        view.OptionsView.BestFitMaxRowCount = 1000

        ' Row heights are always applied. Column widths are left alone when the user has a saved
        ' layout, so that layout keeps its own widths.
        If GridLayoutKaydiVar(view) Then Return

        view.OptionsView.ColumnAutoWidth = True
        view.BestFitColumns()

        ' Visible columns are collected into a list first, and widths are then set on that list.
        Dim gorunenKolonlar As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
        For Each kolon As DevExpress.XtraGrid.Columns.GridColumn In view.VisibleColumns
            gorunenKolonlar.Add(kolon)
        Next

        For Each kolon In gorunenKolonlar
            ' The image column is fixed at 32 px. Caption is capped at 320 px and the description
            ' columns at 260 px after best-fit.
            If kolon.FieldName = "resim" Then
                kolon.MinWidth = 32
                kolon.MaxWidth = 32
                kolon.Width = 32
            ElseIf kolon.FieldName = "DOCCAPTION" Then
                kolon.MaxWidth = 320
            ElseIf kolon.FieldName = "DOCDESCRIPTION" OrElse kolon.FieldName = "DOCAKTACIKLAMA" Then
                kolon.MaxWidth = 260
            End If
        Next
    End Sub

    ' Load
    Private Sub FrmDocument_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Trace data is initialised first and the note field starts in normal mode. Each grid
            ' is then wrapped with its layout key before column sizing and the explorer refresh.
            InitializeTraceData()
            RevizyonNotuAlaniAyarla(False)
            Dim grd As New ObredexCommon.Obredex.Views.Grid(GridView1, Bar2, GridLayoutKey(GridView1))
            grd.ListeAyar(36, True)
            Dim grd2 As New ObredexCommon.Obredex.Views.Grid(GridView2, Bar2, GridLayoutKey(GridView2))
            grd2.ListeAyar(36, True)
            Dim grd3 As New ObredexCommon.Obredex.Views.Grid(GridView3, Bar2, GridLayoutKey(GridView3))
            grd3.ListeAyar(36, True)
            ListeSutunlariniAyarla(GridView1)
            ListeSutunlariniAyarla(GridView2)
            ListeSutunlariniAyarla(GridView3)
            Lay.EventObject(DockManager1, Name & "_BottomDetails_v3")
            RefreshExplorer()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Any unlisted state falls back to "Taslak".
    ''' </summary>
    Private Function DurumMetni(durum As DokumanDurum) As String
        Select Case durum
            Case DokumanDurum.Taslak
                Return "Taslak"
            Case DokumanDurum.OnayBekliyor
                Return "Onay Bekliyor"
            Case DokumanDurum.Yururlukte
                Return "Yürürlükte"
            Case DokumanDurum.Reddedildi
                Return "Reddedildi"
            Case DokumanDurum.Arsivde
                Return "Arşivde"
            Case Else
                Return "Taslak"
        End Select
    End Function

    ''' <summary>
    ''' Ids of 0 or below are treated as draft without asking Trace. docBagId does not affect the
    ''' result.
    ''' </summary>
    Private Function DokumanDurumuGetir(docId As Integer, Optional docBagId As Integer = 0) As DokumanDurum
        If docId <= 0 Then Return DokumanDurum.Taslak
        Return CType(Trace.State(docId), DokumanDurum)
    End Function

    ''' <summary>
    ''' True when any approved or put-into-force activity exists under the resolved reference
    ''' number. Related documents are not searched, unlike the activity list query.
    ''' </summary>
    Private Function DokumanOnayGecmisiVar(docId As Integer, Optional docBagId As Integer = 0) As Boolean
        Dim referansNo = DosyaReferansNoGetir(docId, docBagId)
        If referansNo <= 0 Then Return False

        Using cn As New SqlClient.SqlConnection(Baglan.ConnectionString)
            cn.Open()
            Using cm As New SqlClient.SqlCommand()
                cm.Connection = cn
                cm.CommandText = $"SELECT TOP 1 1 FROM {Islemler.SirketName}..TDOCAKT WITH(NOLOCK) WHERE DOCAKTREFNO=@DOCAKTREFNO AND DOCAKTTIPI IN (@ONAYLANDI,@YURURLUGEALINDI)"
                cm.Parameters.AddWithValue("@DOCAKTREFNO", referansNo)
                cm.Parameters.AddWithValue("@ONAYLANDI", ObredexKaliteCommon.AktiviteTipi.DiDokumanOnaylandi)
                cm.Parameters.AddWithValue("@YURURLUGEALINDI", ObredexKaliteCommon.AktiviteTipi.DiDokumanYurutuldu)
                Dim result = cm.ExecuteScalar
                Return result IsNot Nothing AndAlso Not IsDBNull(result)
            End Using
        End Using
    End Function

    Private Sub DurumaGoreEkranAyarla()
        Dim docId = ParseIntDeger(txtDocID.Text, 0)
        Dim docBagId = ParseIntDeger(txtDocBagId.Text, 0)
        Dim durum = DokumanDurumuGetir(docId, docBagId)
        Dim revizyonDuzenlemeYetkisi = _aktifKlasorYetkisi.Yazma
        ' Permanent delete needs the delete right and a saved document, outside revision mode and
        ' with no newly chosen file.
        BarButtonPermanentDelete.Enabled = _aktifKlasorYetkisi.Silme AndAlso docId > 0 AndAlso Not _revizyonModu AndAlso Not _yeniDosyaSecildi

        ' Editing can start only in draft or rejected state.
        Dim duzenlemeBaslatilabilir = durum = DokumanDurum.Taslak OrElse durum = DokumanDurum.Reddedildi

        BarButtonItem1.Enabled = revizyonDuzenlemeYetkisi AndAlso (duzenlemeBaslatilabilir OrElse _revizyonModu)
        BarButtonItem2.Enabled = revizyonDuzenlemeYetkisi AndAlso (duzenlemeBaslatilabilir OrElse _revizyonModu)
        BarButtonItem3.Enabled = revizyonDuzenlemeYetkisi
        BarButtonRevizyonaAl.Caption = If(_revizyonModu, "Revizyonu İptal Et", "Revizyona Al")
        ' In revision mode the button cancels the revision. Otherwise it is enabled only for a
        ' saved document that is in force; for example, an in-force document with write rights can
        ' be taken into revision.
        BarButtonRevizyonaAl.Enabled = revizyonDuzenlemeYetkisi AndAlso (_revizyonModu OrElse (docId > 0 AndAlso durum = DokumanDurum.Yururlukte))
        ' Send-for-approval, approve and archive each need read rights plus their own right, a
        ' saved document, a matching state, no revision mode and no new file.
        BarButtonItem5.Enabled = _aktifKlasorYetkisi.Okuma AndAlso _aktifKlasorYetkisi.OnayaGonderme AndAlso docId > 0 AndAlso durum = DokumanDurum.Taslak AndAlso Not _revizyonModu AndAlso Not _yeniDosyaSecildi
        BarButtonItem4.Enabled = _aktifKlasorYetkisi.Okuma AndAlso _aktifKlasorYetkisi.Onaylama AndAlso docId > 0 AndAlso durum = DokumanDurum.OnayBekliyor AndAlso Not _revizyonModu AndAlso Not _yeniDosyaSecildi
        BarButtonItem12.Enabled = _aktifKlasorYetkisi.Okuma AndAlso _aktifKlasorYetkisi.Arsivleme AndAlso docId > 0 AndAlso durum <> DokumanDurum.Arsivde AndAlso Not _revizyonModu AndAlso Not _yeniDosyaSecildi
        SimpleButton2.Enabled = revizyonDuzenlemeYetkisi AndAlso docId > 0 AndAlso Not _revizyonModu

        For Each kontrol In {txtDocName, txtDocDesc, txtOA1, txtOA2, txtOA3, txtOA4, txtOA5, txtOA6, txtOA7, txtOA8, txtOA9, txtOA10}
            ' For an in-force document and a user with write rights: Not True OrElse (Not False
            ' AndAlso Not False) = True, so the fields are read-only.
            kontrol.Properties.ReadOnly = Not revizyonDuzenlemeYetkisi OrElse (Not duzenlemeBaslatilabilir AndAlso Not _revizyonModu)
        Next
    End Sub

    Private Sub SeciliDokumaniSil()
        ' Rights are refreshed first, so the check uses the folder currently shown.
        KlasorYetkileriniUygula()
        If Not _aktifKlasorYetkisi.Okuma OrElse Not _aktifKlasorYetkisi.Arsivleme Then
            Msg.Mesaj("Bu klasörde arşivleme yetkiniz bulunmuyor.", True)
            Return
        End If

        ' A saved family is required, and no revision or new file may be pending.
        If CurrentFamily() <= 0 OrElse _revizyonModu OrElse _yeniDosyaSecildi Then
            Msg.Mesaj("Önce kayıtlı bir doküman seçiniz ve bekleyen değişiklikleri tamamlayınız.", True)
            Return
        End If
        Dim mesaj = "Doküman ve tüm sürümleri arşivlenecek. Dosyalar ve işlem geçmişi korunur. Arşivleme gerekçesi:"
        Dim note = DevExpress.XtraEditors.XtraInputBox.Show(mesaj, "Dokümanı Arşivle", "")
        ' A cancelled prompt or a blank reason stops the archive.
        If String.IsNullOrWhiteSpace(note) Then Return
        ' Temel kontrol
        If Not CanArchiveFamily() Then Return

        ' The whole family is archived with the current revision and the reason. The folder's file
        ' list is then reloaded and focus returns to the first row, or to new-entry mode if the
        ' folder is empty.
        Trace.Archive(CurrentFamily(), txtRevNo.Text, note, True)
        Dosyalar(ParseIntDeger(lblFolderID.Caption, 0))
        GriddeDokumanaOdaklan(0)
    End Sub

    Private Function SeciliDokumanDosyaYoluGetir() As String
        Try
            ' A newly chosen file is returned from its stored folder and name without any database
            ' lookup.
            If _yeniDosyaSecildi Then
                Return System.IO.Path.Combine(_seciliDosyaYolu, _seciliDosyaAdi)
            End If
            Dim docId As Integer = ParseIntDeger(txtDocID.Text, 0)
            If docId <= 0 Then Return String.Empty
            Dim yol As String = _seciliDosyaYolu.Trim
            ' The folder falls back to column 1 of the current tree node, and the extension falls
            ' back to the one in the stored file name. A missing folder or extension gives an
            ' empty path.
            If yol = "" AndAlso _Node IsNot Nothing Then yol = _Node.GetValue(1).ToString.Trim
            If yol = "" Then Return String.Empty
            Dim uzanti As String = _seciliDosyaUzantisi.Trim
            If uzanti = "" AndAlso _seciliDosyaAdi.Trim <> "" Then uzanti = System.IO.Path.GetExtension(_seciliDosyaAdi.Trim)
            If uzanti = "" Then Return String.Empty
            ' The revision number comes from the textbox, or from _mevcutRevizyonNo when the
            ' textbox is blank.
            Return DokumanYoluBul(
                yol,
                docId,
                ParseIntDeger(txtDocBagId.Text, 0),
                ParseRevizyonNo(If(txtRevNo.Text.Trim = "", _mevcutRevizyonNo.Trim, txtRevNo.Text.Trim)),
                ParseRevizyonTarih(If(txtRevTar.EditValue, String.Empty)),
                uzanti)
        Catch
            ' Any failure while building the path gives an empty string, which the preview turns
            ' into a message.
            Return String.Empty
        End Try
    End Function

    Private Sub SeciliDokumanOnIzle()
        Try
            KlasorYetkileriniUygula()
            ' Without read and view rights the preview returns silently, with no message.
            If Not _aktifKlasorYetkisi.Okuma OrElse Not _aktifKlasorYetkisi.Goruntuleme Then Return
            Dim dosyaYolu As String = SeciliDokumanDosyaYoluGetir()
            If String.IsNullOrWhiteSpace(dosyaYolu) OrElse Not System.IO.File.Exists(dosyaYolu) Then
                Msg.Mesaj("Önizleme için bir doküman seçiniz. Seçili dosya bulunamadı.", True)
                Return
            End If

            Dim baslik As String = txtDocName.Text & " — Revizyon " & txtRevNo.Text & " — Önizleme"

            If MdiParent IsNot Nothing Then
                ' An open preview of the same path, compared case-insensitively, is activated
                ' instead of opening a second one.
                For Each frm As Form In MdiParent.MdiChildren
                    Dim onizlemeFormu As FrmDocumentPreview = TryCast(frm, FrmDocumentPreview)
                    If onizlemeFormu IsNot Nothing Then
                        If String.Equals(onizlemeFormu.DocumentPath, dosyaYolu, StringComparison.OrdinalIgnoreCase) Then
                            onizlemeFormu.Activate()
                            Return
                        End If
                    End If
                Next
            End If

            Dim frmOnizleme As New FrmDocumentPreview(dosyaYolu, baslik)
            ' Opens as an MDI child when the form has an MDI parent, otherwise as a form owned by
            ' this one.
            If MdiParent IsNot Nothing Then
                frmOnizleme.MdiParent = MdiParent
                frmOnizleme.Show()
            Else
                frmOnizleme.Show(Me)
            End If
            ' A view is recorded only for saved documents, not for a newly chosen file.
            If Not _yeniDosyaSecildi Then Trace.RecordView(CurrentFamily(), txtRevNo.Text)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

#End Region

End Class
