' Builds a folder tree from folder records, and when a folder gets focus it loads that folder's
' documents into the grid and relabels ten custom-code fields. It also colours the status column
' and lets the user pick a file, either for a plain upload or for a new revision. Tree nodes hold
' values by column index: 0 name, 1 full path, 2 folder id, and 3 to 12 the custom-code captions.
' Each handler calls KlasorYetkileriniUygula before it reads _aktifKlasorYetkisi, which decides
' whether the folder may be read or written. YeniDosyaSec stores the chosen file's path, name,
' extension and size in form fields and sets _yeniDosyaSecildi.
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Nodes
Imports System.IO
Imports System.Threading
Imports ObredexCommon.Obredex
Imports ObredexCommon.Obredex.Editors


Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Rebuilds a node's children from scratch. It clears them, then appends one child for each
    ''' folder record under the node's path whose directory exists on disk.
    ''' </summary>
    Sub Klasorler(ByVal node As DevExpress.XtraTreeList.Nodes.TreeListNode)
        Try
            If node Is Nothing Then Exit Sub
            node.Nodes.Clear()
            ' Column 1 holds the full path. A Nothing value throws here, and the Catch reports it
            ' through Msg.Hata.
            Dim _path As String = node.GetValue(1).ToString()
            If Not Directory.Exists(_path) Then Exit Sub
            Dim sayi As Integer = 1
            Dim klasorKayitlari As DataTable = KlasorKayitlariniGetir(_path)
            For Each row As DataRow In klasorKayitlari.Rows
                Dim klasor As String = row("FOLID").ToString().Trim()
                ' Skips the record whose id equals the node's own id, so a folder is not listed
                ' under itself.
                If node.GetValue(2).ToString().Trim() = klasor Then Continue For
                Dim alt_klasor As String = Path.Combine(_path, klasor)
                ' Records with no directory on disk are skipped. sayi only grows for appended
                ' nodes, so the numbering stays contiguous, for example 1, 2, 3 even when a record
                ' in between is missing.
                If Not Directory.Exists(alt_klasor) Then Continue For
                ' The order of this array fixes the GetValue indexes used elsewhere: name, path,
                ' folder id, then FOLPRIVATE1 to FOLPRIVATE10 at 3 to 12.
                Dim dirNode As DevExpress.XtraTreeList.Nodes.TreeListNode = TreeList1.AppendNode(New Object() {row("FOLNAME").ToString().Trim(), alt_klasor, klasor, row("FOLPRIVATE1").ToString().Trim(), row("FOLPRIVATE2").ToString().Trim(), row("FOLPRIVATE3").ToString().Trim(), row("FOLPRIVATE4").ToString().Trim(), row("FOLPRIVATE5").ToString().Trim(), row("FOLPRIVATE6").ToString().Trim(), row("FOLPRIVATE7").ToString().Trim(), row("FOLPRIVATE8").ToString().Trim(), row("FOLPRIVATE9").ToString().Trim(), row("FOLPRIVATE10").ToString().Trim()}, node, sayi)
                dirNode.ImageIndex = 1
                dirNode.SelectImageIndex = 0
                sayi += 1
            Next
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Private Sub TreeList1_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        ' Ignores focus changes while the explorer is being rebuilt or when no node is focused.
        If explorerRebuilding OrElse e.Node Is Nothing Then Exit Sub

        Try
            Dim secilenSatir As DataRow = TryCast(e.Node.Tag, DataRow)
            ' A node whose Tag is a DataRow is a file entry, so its parent folder becomes the
            ' working folder.
            _Node = If(secilenSatir Is Nothing, e.Node, e.Node.ParentNode)
            lblPath.Caption = _Node.GetValue(1).ToString()
            lblFolderID.Caption = New DirectoryInfo(_Node.GetValue(1).ToString()).Name
            KlasorYetkileriniUygula()
            ' Child folders are loaded on focus only while explorerReady is false.
            If Not explorerReady Then Klasorler(_Node)

            If _aktifKlasorYetkisi.Okuma Then
                ' Column 2 must parse as an integer. A non-numeric folder id throws and is
                ' reported by the Catch.
                Dosyalar(CInt(_Node.GetValue(2).ToString().Trim()))
            Else
                ' Without read permission the grid is emptied and Yeni is called instead of
                ' loading documents.
                GridControl1.DataSource = Nothing
                Yeni()
            End If

            Dim oaBaslik1 As String = _Node.GetValue(3).ToString().Trim()
            Dim oaBaslik2 As String = _Node.GetValue(4).ToString().Trim()
            Dim oaBaslik3 As String = _Node.GetValue(5).ToString().Trim()
            Dim oaBaslik4 As String = _Node.GetValue(6).ToString().Trim()
            Dim oaBaslik5 As String = _Node.GetValue(7).ToString().Trim()
            Dim oaBaslik6 As String = _Node.GetValue(8).ToString().Trim()
            Dim oaBaslik7 As String = _Node.GetValue(9).ToString().Trim()
            Dim oaBaslik8 As String = _Node.GetValue(10).ToString().Trim()
            Dim oaBaslik9 As String = _Node.GetValue(11).ToString().Trim()
            Dim oaBaslik10 As String = _Node.GetValue(12).ToString().Trim()

            ' An empty custom caption falls back to a numbered default. For example, a blank
            ' FOLPRIVATE3 shows "Özel Kod 3".
            If oaBaslik1 = "" Then oaBaslik1 = "Özel Kod 1"
            If oaBaslik2 = "" Then oaBaslik2 = "Özel Kod 2"
            If oaBaslik3 = "" Then oaBaslik3 = "Özel Kod 3"
            If oaBaslik4 = "" Then oaBaslik4 = "Özel Kod 4"
            If oaBaslik5 = "" Then oaBaslik5 = "Özel Kod 5"
            If oaBaslik6 = "" Then oaBaslik6 = "Özel Kod 6"
            If oaBaslik7 = "" Then oaBaslik7 = "Özel Kod 7"
            If oaBaslik8 = "" Then oaBaslik8 = "Özel Kod 8"
            If oaBaslik9 = "" Then oaBaslik9 = "Özel Kod 9"
            If oaBaslik10 = "" Then oaBaslik10 = "Özel Kod 10"

            lblOA1.Text = oaBaslik1
            lblOA2.Text = oaBaslik2
            lblOA3.Text = oaBaslik3
            lblOA4.Text = oaBaslik4
            lblOA5.Text = oaBaslik5
            lblOA6.Text = oaBaslik6
            lblOA7.Text = oaBaslik7
            lblOA8.Text = oaBaslik8
            lblOA9.Text = oaBaslik9
            lblOA10.Text = oaBaslik10

            ' Dosya agacindan secim geldiginde listeden de ayni dokumani odakla.
            If _aktifKlasorYetkisi.Okuma Then
                ' Passes 0 when a folder node was focused, or the DOCID of the focused file row
                ' otherwise.
                GriddeDokumanaOdaklan(If(secilenSatir Is Nothing, 0, CInt(secilenSatir("DOCID"))))
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    Sub Dosyalar(ByVal FolderId As Integer)
        If Not _aktifKlasorYetkisi.Okuma Then
            GridControl1.DataSource = Nothing
        Else
            LoadCatalogue(FolderId)
        End If
    End Sub
    Private Sub GridView1_RowCellStyle(sender As Object, e As RowCellStyleEventArgs) Handles GridView1.RowCellStyle
        Try
            ' Only the DURUM column is styled, and empty statuses keep the default look.
            If e.Column Is Nothing OrElse e.Column.FieldName <> "DURUM" Then Exit Sub

            ' If turns a Nothing cell value into an empty string before trimming.
            Dim durum As String = If(GridView1.GetRowCellValue(e.RowHandle, "DURUM"), String.Empty).ToString().Trim()
            If durum = "" Then Exit Sub

            e.Appearance.Font = New Drawing.Font("Tahoma", 8.25F, FontStyle.Bold)
            e.Appearance.Options.UseFont = True

            ' For example, "Reddedildi" gets a light red background with red text. A status not
            ' listed here still turns bold.
            Select Case durum
                Case "Onaylı Doküman", "Revizyon Onaylı"
                    e.Appearance.BackColor = Color.FromArgb(226, 244, 231)
                    e.Appearance.ForeColor = Color.FromArgb(24, 111, 61)
                Case "Onay Bekliyor", "Revizyon Onay Bekliyor"
                    e.Appearance.BackColor = Color.FromArgb(255, 244, 204)
                    e.Appearance.ForeColor = Color.FromArgb(156, 101, 0)
                Case "Reddedildi"
                    e.Appearance.BackColor = Color.FromArgb(252, 228, 214)
                    e.Appearance.ForeColor = Color.FromArgb(192, 0, 0)
                Case "Arşivde"
                    e.Appearance.BackColor = Color.FromArgb(230, 230, 230)
                    e.Appearance.ForeColor = Color.DimGray
            End Select
            ' Set for every non-empty status, so unlisted statuses use whatever colours the
            ' appearance already has.
            e.Appearance.Options.UseBackColor = True
            e.Appearance.Options.UseForeColor = True
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Returns False when the dialog is cancelled, leaving the stored file fields as they were. The
    ''' title switches to the revision wording when the form is already in revision mode or when
    ''' revizyonIcin is True.
    ''' </summary>
    Private Function YeniDosyaSec(Optional revizyonIcin As Boolean = False) As Boolean
        Using dosyaDialog As New OpenFileDialog With {
            .Title = If(_revizyonModu OrElse revizyonIcin, "Yeni revizyon dosyasını seçiniz", "Doküman dosyasını seçiniz"),
            .CheckFileExists = True,
            .Multiselect = False}

            If dosyaDialog.ShowDialog(Me) <> DialogResult.OK Then Return False

            Dim Dosya As New FileInfo(dosyaDialog.FileName)
            ' The directory keeps a trailing separator, so it can be joined directly with
            ' _seciliDosyaAdi.
            _seciliDosyaYolu = Dosya.DirectoryName & Path.DirectorySeparatorChar
            _seciliDosyaAdi = Dosya.Name
            _seciliDosyaUzantisi = Dosya.Extension
            _seciliDosyaBoyutu = Dosya.Length

            _yeniDosyaSecildi = True
            Bekle = True

            ' The document name is taken from the file only when the user has not typed one.
            If String.IsNullOrWhiteSpace(txtDocName.Text) Then
                txtDocName.Text = Path.GetFileNameWithoutExtension(Dosya.Name)
            End If

            TabPane1.SelectedPage = TabNavigationPage1

            ' This caption reads txtRevNo as it is at this moment.
            DockPanel4.Text = If(_revizyonModu, _
                "Revizyon " & txtRevNo.Text & " — " & Dosya.Name & " — Kaydedilmeyi bekliyor", _
                "Dosya Bilgileri — " & Dosya.Name & " — Kaydedilmeyi bekliyor")

            Return True
        End Using
    End Function
    Private Sub BarButtonRevizyonaAl_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonRevizyonaAl.ItemClick
        Try
            KlasorYetkileriniUygula()

            ' In revision mode this button acts as cancel. After confirmation the selected
            ' document is reloaded, and either way nothing more runs.
            If _revizyonModu Then
                If Msg.Sor("Kaydedilmemiş revizyonu iptal etmek istiyor musunuz?", True) = DialogResult.OK Then
                    SeciliDokumanBilgileriniYukle()
                End If
                Exit Sub
            End If

            If Not _aktifKlasorYetkisi.Yazma Then
                Msg.Mesaj("Bu klasörde revizyon oluşturma yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Dim mevcutDocId As Integer = ParseIntDeger(txtDocID.Text, 0)
            Dim mevcutBagId As Integer = ParseIntDeger(txtDocBagId.Text, 0)
            ' Only a document in Yururlukte state can be revised. An id of zero or less is
            ' rejected before any status lookup.
            If mevcutDocId <= 0 OrElse DokumanDurumuGetir(mevcutDocId, mevcutBagId) <> DokumanDurum.Yururlukte Then
                Msg.Mesaj("Revizyona almak için yürürlükteki dokümanı seçiniz. Taslak dosyaları Dosya Yükle ile güncelleyebilirsiniz.", True)
                Exit Sub
            End If

            Dim mevcutSurumlar As DataTable = Trace.Versions(DosyaReferansNoGetir(mevcutDocId, mevcutBagId), False)
            ' A first version row whose DOCID differs from the current one means another version
            ' is already being prepared.
            If mevcutSurumlar.Rows.Count > 0 AndAlso CInt(mevcutSurumlar.Rows(0)("DOCID")) <> mevcutDocId Then
                Msg.Mesaj("Bu dokümanın hazırlanmakta olan yeni sürümü var. Görünüm menüsünden Çalışma Sürümleri'ni açınız.", True)
                Exit Sub
            End If

            ' Revizyon modu ile normal dosya yukleme formu cakismasin.
            ' Once eski detay yukleme baglantilarini koparip sonra revizyon dosyasi seciyoruz.
            Interlocked.Increment(_detayYuklemeVersiyonu)

            ' The version counter has already been bumped by this point, even if the user cancels
            ' the dialog.
            If Not YeniDosyaSec(True) Then Exit Sub

            _revizeKaynakDocId = mevcutDocId
            txtDocBagId.Text = DosyaReferansNoGetir(mevcutDocId, mevcutBagId).ToString()
            ' Adds one to the current revision number and pads it to four digits. For example,
            ' "0003" becomes "0004", and an unparsable value falls back to 1, giving "0002".
            txtRevNo.Text = (ParseIntDeger(_mevcutRevizyonNo, 1) + 1).ToString("0000")
            txtRevTar.EditValue = DateTime.Now

            RevizyonNotuAlaniAyarla(True)
            txtRevizyonNotu.Text = ""
            ' Replaces the caption set in YeniDosyaSec, which used the plain file wording because
            ' _revizyonModu was still False there.
            DockPanel4.Text = "Revizyon " & txtRevNo.Text & " — " & _seciliDosyaAdi & " — Kaydedilmeyi bekliyor"

            DurumaGoreEkranAyarla()
            txtRevizyonNotu.Focus()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Uploading is allowed in revision mode, or for documents in Yeni or Reddedildi state.
    ''' </summary>
    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Try
            KlasorYetkileriniUygula()

            If Not _aktifKlasorYetkisi.Yazma Then
                Msg.Mesaj("Bu klasörde dosya yükleme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Dim mevcutDocId As Integer = ParseIntDeger(txtDocID.Text, 0)
            Dim mevcutDokumanDurumu As DokumanDurum = DokumanDurumuGetir(mevcutDocId, ParseIntDeger(txtDocBagId.Text, 0))
            If Not _revizyonModu AndAlso mevcutDokumanDurumu <> DokumanDurum.Yeni AndAlso mevcutDokumanDurumu <> DokumanDurum.Reddedildi Then
                Msg.Mesaj("Yürürlükteki dokümanı değiştirmek için Revizyona Al düğmesini kullanınız. Onay bekleyen veya arşivdeki dosyalar değiştirilemez.", True)
                Exit Sub
            End If

            Interlocked.Increment(_detayYuklemeVersiyonu)
            ' The screen is adjusted only after a file has actually been chosen.
            If YeniDosyaSec() Then DurumaGoreEkranAyarla()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
