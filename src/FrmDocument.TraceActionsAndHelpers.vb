' Handles the traceability actions of the document form: saving identity fields, adding, removing
' and opening linked documents, assigning distribution, marking as read, recording reviews,
' restoring from archive and permanently deleting a document family. Each handler checks
' permission or form state first, calls Trace with the current family and the revision in
' txtRevNo, then reloads the affected list or grid. Document files live under the folder path plus
' the folder id and are named "<reference>_<revision><extension>", and the lookup and delete code
' try the same set of name variants. The helpers at the end turn loosely typed grid and database
' values into integers, revision strings and dates, and reduce version rows to one newest row per
' document. Every handler catches its exceptions and shows them through Msg.Hata.
Imports System.Data.SqlClient
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Repository
Imports System.IO
Imports ObredexCommon
Imports ObredexCommon.Islemler
Imports ObredexCommon.Obredex.Editors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports System.ComponentModel
Imports SelviDor.Repository

Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    Private explorerText As String = String.Empty
    ''' <summary>
    ''' Keys are compared ordinally without regard to case, so keys that differ only in letter case
    ''' share one entry.
    ''' </summary>
    Private ReadOnly explorerIcons As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    ''' <summary>
    ''' Change tracker for this form's editors; handlers clear only the controls they just saved,
    ''' and the Bekle property forwards to it.
    ''' </summary>
    Private ReadOnly kayitTakibi As New ObredexKaliteCommon.KayitDegisiklikTakibi(Me)

    ''' <summary>
    ''' Never opened directly here; its ConnectionString is reused to create short-lived connections
    ''' inside Using blocks.
    ''' </summary>
    Private Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
    Private Msg As New Messages(Islemler.ApplicationName)
    Private ReadOnly Lay As New SaveRestore(Islemler.LayoutPath, Islemler.KulKod)

    ''' <summary>
    ''' While either of these two flags is set, restore and permanent delete refuse to run.
    ''' </summary>
    Private _yeniDosyaSecildi As Boolean = False
    Private _revizyonModu As Boolean = False
    Private _revizeKaynakDocId As Integer = 0
    Private _detayYukleniyor As Boolean = False
    Private _ortaGridYukleniyor As Boolean = False
    Private _detayYuklemeVersiyonu As Integer = 0
    ''' <summary>
    ''' Starts at "0001", the same fallback that ParseRevizyonNo returns for missing or invalid
    ''' revisions.
    ''' </summary>
    Private _mevcutRevizyonNo As String = "0001"

    Private _seciliDosyaYolu As String = String.Empty
    Private _seciliDosyaAdi As String = String.Empty
    Private _seciliDosyaUzantisi As String = String.Empty
    Private _seciliDosyaBoyutu As Long = 0

    ''' <summary>
    ''' Filled from the focused GridView3 row by SeciliOncekiSurumuGuncelle, and reset together to
    ''' zero or empty by SeciliOncekiSurumBilgisiniTemizle.
    ''' </summary>
    Private _seciliOncekiSurumDocId As Integer = 0
    Private _seciliOncekiSurumDocBagId As Integer = 0
    Private _seciliOncekiSurumRevNo As String = String.Empty
    Private _seciliOncekiSurumRevTar As String = String.Empty
    Private _seciliOncekiSurumUzanti As String = String.Empty

    ''' <summary>
    ''' After saving, the folder list is reloaded and the same document id is refocused, so the
    ''' selection survives the reload.
    ''' </summary>
    Private Sub btnSaveIdentity_Click(sender As Object, e As EventArgs) Handles btnSaveIdentity.Click
        Try
            If Not CanChangeTrace() Then Return
            ' A null owner lookup is sent as an empty string; the decimal spin value goes through
            ' Convert.ToInt32, which rounds halves to even.
            Trace.SaveInfo(CurrentFamily(), txtRevNo.Text, txtDocumentCode.Text, txtDocumentType.Text, txtDocumentDepartment.Text, If(lookDocumentOwner.EditValue, "").ToString(), Convert.ToInt32(spinReviewDays.Value))
            ' Only the saved controls lose their pending-change mark, so edits in other fields
            ' stay tracked.
            kayitTakibi.AlanlariTemizle(New Control() {txtDocumentCode, txtDocumentType, txtDocumentDepartment, lookDocumentOwner, spinReviewDays})
            Dosyalar(ParseIntDeger(lblFolderID.Caption))
            GriddeDokumanaOdaklan(ParseIntDeger(txtDocID.Text))
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnLinkAdd_Click(sender As Object, e As EventArgs) Handles btnLinkAdd.Click
        Try
            If Not CanChangeTrace() Then Return
            ' An empty lookup becomes "0", so the target id is 0 rather than an exception.
            Dim targetId = ParseIntDeger(If(lookLinkDocument.EditValue, "0").ToString())
            Dim description = XtraInputBox.Show("Bağlantı türü / açıklaması", "Bağlı Doküman", "Referans")
            ' A cancelled or blank description aborts before anything is written.
            If String.IsNullOrWhiteSpace(description) Then Return
            ' True adds the link; btnLinkRemove calls the same method with False to remove it.
            Trace.Link(CurrentFamily(), txtRevNo.Text, targetId, description, True)
            LoadLinkedDocuments()
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnLinkRemove_Click(sender As Object, e As EventArgs) Handles btnLinkRemove.Click
        Try
            ' A negative FocusedRowHandle means no data row is focused, for example when the grid
            ' is empty.
            If Not CanChangeTrace() OrElse ViewLinkedDocuments.FocusedRowHandle < 0 Then Return
            If Msg.Sor("Seçili doküman bağlantısını kaldırmak istiyor musunuz?", True) <> DialogResult.OK Then Return
            Trace.Link(CurrentFamily(), txtRevNo.Text, CInt(ViewLinkedDocuments.GetFocusedRowCellValue("TARGETID")), "Bağlantı kaldırıldı", False)
            LoadLinkedDocuments()
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnLinkOpen_Click(sender As Object, e As EventArgs) Handles btnLinkOpen.Click
        Try
            If ViewLinkedDocuments.FocusedRowHandle < 0 Then Return
            ' The target's versions are reduced by Catalogue with mode 0, and only the first
            ' resulting row is opened.
            Dim versions = Trace.Versions(CInt(ViewLinkedDocuments.GetFocusedRowCellValue("TARGETID")), False)
            Dim catalogue = DokumanIzlenebilirlik.Catalogue(versions, 0)
            If catalogue.Rows.Count = 0 Then Return
            Dim row = catalogue.Rows(0)
            ' View permission is checked on the linked row's own folder, not on the folder
            ' currently open.
            If Not KlasorYetkisiniGetir(CInt(row("DOCFOLID"))).Goruntuleme Then
                Msg.Mesaj("Bağlı dokümanı görüntüleme yetkiniz bulunmuyor.", True)
                Return
            End If
            Using Conn As New SqlConnection(Baglan.ConnectionString)
                Using Komut As New SqlCommand("SELECT FOLPATH FROM " & Islemler.SirketName & "..TFOLDER WHERE FOLID=@ID", Conn)
                    Conn.Open() : Komut.Parameters.AddWithValue("@ID", row("DOCFOLID"))
                    Dim folderResult = Komut.ExecuteScalar()
                    If folderResult Is Nothing OrElse IsDBNull(folderResult) Then
                        Throw New DirectoryNotFoundException("Bağlı dokümanın klasörü bulunamadı.")
                    End If

                    ' The file folder is FOLPATH with the folder id as a subfolder; for example,
                    ' FOLPATH "D:\Docs" and DOCFOLID 12 give "D:\Docs\12".
                    Dim folderPath = Path.Combine(folderResult.ToString(), row("DOCFOLID").ToString())
                    Dim dosyaYolu = DokumanYoluBul(
                        folderPath,
                        CInt(row("DOCID")),
                        ParseIntDeger(row("DOCBAGID").ToString(), 0),
                        row("REVNO").ToString(),
                        ParseRevizyonTarih(row("REVTAR")),
                        row("DOCEXTENSION").ToString())
                    ' DokumanYoluBul still returns a path when no candidate file exists, so
                    ' existence has to be checked here.
                    If Not File.Exists(dosyaYolu) Then
                        Throw New FileNotFoundException("Bağlı dokümanın dosyası bulunamadı.")
                    End If
                    ' The path is wrapped in quotes so spaces inside it stay part of a single
                    ' argument.
                    Process.Start(New ProcessStartInfo("xdg-open", """" & dosyaYolu & """") With {.UseShellExecute = True})
                    ' The view is recorded only after the launch call returns without throwing.
                    Trace.RecordView(CInt(row("FAMILYID")), row("REVNO").ToString())
                End Using
            End Using
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnAssignDistribution_Click(sender As Object, e As EventArgs) Handles btnAssignDistribution.Click
        Try
            If Not CanChangeTrace() OrElse lookDistributionUser.EditValue Is Nothing Then Return
            Trace.Distribute(CurrentFamily(), txtRevNo.Text, ParseIntDeger(txtDocID.Text), lookDistributionUser.EditValue.ToString())
            kayitTakibi.AlanlariTemizle(New Control() {lookDistributionUser})
            LoadDistribution()
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnMarkRead_Click(sender As Object, e As EventArgs) Handles btnMarkRead.Click
        Try
            ' Requires only view permission, not CanChangeTrace, so users who can only view can
            ' still acknowledge the document.
            If Not _aktifKlasorYetkisi.Goruntuleme Then Return
            Trace.MarkRead(CurrentFamily(), txtRevNo.Text, ParseIntDeger(txtDocID.Text))
            LoadDistribution()
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub
    Private Sub btnReviewRecord_Click(sender As Object, e As EventArgs) Handles btnReviewRecord.Click
        Try
            If Not CanChangeTrace() Then Return

            ' Reviews are accepted only for a document whose status is Yururlukte.
            If DokumanDurumuGetir(ParseIntDeger(txtDocID.Text), CurrentFamily()) <> DokumanDurum.Yururlukte Then
                Msg.Mesaj("Gözden geçirme için yürürlükteki dokümanı seçiniz.", True)
                Return
            End If

            Trace.Review(CurrentFamily(), txtRevNo.Text, memoReviewOutcome.Text.Trim())
            kayitTakibi.AlanlariTemizle(New Control() {memoReviewOutcome})
            memoReviewOutcome.Text = ""
            LoadTraceDetails()
        Catch ex As Exception : Msg.Hata(ex) : End Try
    End Sub

    Private Sub BarButtonRestoreDocument_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonRestoreDocument.ItemClick
        Try
            ' Runs before the checks below, which read _aktifKlasorYetkisi.
            KlasorYetkileriniUygula()
            If Not (_aktifKlasorYetkisi.Okuma AndAlso _aktifKlasorYetkisi.Arsivleme) OrElse CurrentFamily() <= 0 Then
                Return
            End If

            ' CanArchiveFamily also requires permission in every folder that holds a version, and
            ' it shows its own message when refused.
            If _revizyonModu OrElse _yeniDosyaSecildi OrElse Not CanArchiveFamily() Then
                Return
            End If

            Dim reason = XtraInputBox.Show("Geri alma gerekçesi", "Arşivden Geri Al", "")
            If String.IsNullOrWhiteSpace(reason) Then Return
            ' False marks this call as a restore from archive.
            Trace.Archive(CurrentFamily(), txtRevNo.Text, reason, False)
            ' Reset to 0 before the reload, so Dosyalar runs with catalogue mode 0.
            catalogueMode = 0
            Dosyalar(ParseIntDeger(lblFolderID.Caption))
            GriddeDokumanaOdaklan(ParseIntDeger(txtDocID.Text))
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns False for a family with no versions. Each distinct folder is checked once; versions
    ''' in folders 5, 5 and 8 check 5 and 8, and the check stops at the first folder lacking Okuma
    ''' or Arsivleme.
    ''' </summary>
    Private Function CanArchiveFamily() As Boolean
        Dim versions = Trace.Versions(CurrentFamily(), False)
        If versions.Rows.Count = 0 Then Return False
        For Each folderId In versions.AsEnumerable().Select(Function(row) CInt(row("DOCFOLID"))).Distinct()
            Dim permission = KlasorYetkisiniGetir(folderId)
            If Not permission.Okuma OrElse Not permission.Arsivleme Then
                Msg.Mesaj("Dokümanın tüm sürümlerinin klasörlerinde okuma ve arşivleme yetkisi gerekir.", True)
                Return False
            End If
        Next
        Return True
    End Function

    Private Sub BarButtonPermanentDelete_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonPermanentDelete.ItemClick
        Try
            ' Clearing the cached snapshot makes the next FolderPermissions call build a new one.
            folderPermissionSnapshot = Nothing
            Dim familyId = CurrentFamily()
            If familyId <= 0 OrElse _revizyonModu OrElse _yeniDosyaSecildi Then
                Msg.Mesaj("Önce kayıtlı bir doküman seçiniz ve bekleyen değişiklikleri tamamlayınız.", True)
                Return
            End If

            ' Every version must sit in a folder with Silme permission; a single refusal aborts
            ' before any prompt or change.
            Dim versions = Trace.Versions(familyId, False)
            Dim filePaths As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            Dim docIds As New List(Of Integer)()
            For Each row As DataRow In versions.Rows
                Dim folderId As Integer = CInt(row("DOCFOLID"))
                Dim permission As KlasorYetkiBilgisi = KlasorYetkisiniGetir(folderId)
                If Not permission.Silme Then
                    Msg.Mesaj("Dokümanın tüm sürümlerinin bulunduğu klasörlerde silme yetkiniz olmalıdır.", True)
                    Return
                End If
                Dim docId As Integer = CInt(row("DOCID"))
                docIds.Add(docId)
                Using Conn As New SqlConnection(Baglan.ConnectionString)
                    Using Komut As New SqlCommand("SELECT FOLPATH FROM " & Islemler.SirketName & "..TFOLDER WHERE FOLID=@ID", Conn)
                        Conn.Open()
                        Komut.Parameters.AddWithValue("@ID", folderId)
                        Dim folderResult = Komut.ExecuteScalar()
                        If folderResult Is Nothing OrElse IsDBNull(folderResult) Then Throw New DirectoryNotFoundException("Dokümanın klasör kaydı bulunamadı.")
                        ' Normalised and stripped of a trailing separator so it compares equal to
                        ' GetDirectoryName results, which carry none.
                        Dim folderRoot = Path.GetFullPath(Path.Combine(folderResult.ToString(), folderId.ToString())).TrimEnd(Path.DirectorySeparatorChar)
                        Dim revisionDate = ParseRevizyonTarih(row("REVTAR"))
                        Dim extension = row("DOCEXTENSION").ToString()
                        ' Built from the family id; family 40, REVNO "0003" and ".pdf" give
                        ' "40_0003.pdf", which is added even if the file does not exist.
                        Dim currentPath = Path.GetFullPath(Path.Combine(folderRoot, familyId.ToString() & "_" & row("REVNO").ToString() & extension))
                        ' A REVNO or extension containing separators or ".." would resolve outside
                        ' the folder; this throws, and nothing has been deleted at that point.
                        If Not String.Equals(Path.GetDirectoryName(currentPath), folderRoot, StringComparison.OrdinalIgnoreCase) Then Throw New IOException("Doküman dosya yolu klasörün dışında.")
                        filePaths.Add(currentPath)
                        ' Tries the document id and the family id, each with REVNO, "00", "0001"
                        ' and the revision date, which gives up to eight names. Only existing
                        ' files are added, and the case-insensitive set drops repeats when both
                        ' ids are equal.
                        For Each candidateDocId In New Integer() {docId, familyId}
                            For Each revisionText In New String() {row("REVNO").ToString(), "00", "0001", revisionDate}
                                ' A revision text containing a character not allowed in file
                                ' names, such as "/" in a date, is skipped instead of failing the
                                ' whole delete.
                                If revisionText.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 Then Continue For
                                Dim candidatePath = Path.GetFullPath(Path.Combine(folderRoot, candidateDocId.ToString() & "_" & revisionText & extension))
                                If Not String.Equals(Path.GetDirectoryName(candidatePath), folderRoot, StringComparison.OrdinalIgnoreCase) Then Throw New IOException("Geçersiz dosya yolu.")
                                If File.Exists(candidatePath) Then filePaths.Add(candidatePath)
                            Next
                        Next
                    End Using
                End Using
            Next
            ' Empty only when the family returned no versions.
            If docIds.Count = 0 Then Return

            Dim reason = XtraInputBox.Show("Kalıcı silme gerekçesi (en fazla 180 karakter)", "Dokümanı Kalıcı Sil", "")
            If String.IsNullOrWhiteSpace(reason) Then Return
            ' The limit is checked on the untrimmed text, while the trimmed text is what gets
            ' passed on.
            If reason.Length > 180 Then
                Msg.Mesaj("Silme gerekçesi en fazla 180 karakter olabilir.", True)
                Return
            End If
            If Msg.Sor(txtDocName.Text & " dokümanı ve " & docIds.Count.ToString() & " sürümünün dosyaları ile veritabanı kayıtları kalıcı silinecek. İşlem geçmişi korunacak. Devam edilsin mi?", True) <> DialogResult.OK Then Return

            If MdiParent IsNot Nothing Then
                For Each child As Form In MdiParent.MdiChildren
                    ' Open previews of any file about to be deleted are closed first; paths are
                    ' compared in full form using the set's case-insensitive comparer.
                    If TypeOf child Is FrmDocumentPreview AndAlso filePaths.Contains(Path.GetFullPath(DirectCast(child, FrmDocumentPreview).DocumentPath)) Then child.Close()
                Next
            End If

            ' Returns the cleanup failures. A non-empty result is reported as the database records
            ' being removed while some files remain.
            Dim cleanupFailures = Trace.DeleteFamily(familyId, txtRevNo.Text, reason.Trim(), docIds, filePaths)
            Dosyalar(ParseIntDeger(lblFolderID.Caption))
            ' Focus is cleared because the document no longer exists.
            GriddeDokumanaOdaklan(0)
            If cleanupFailures.Count = 0 Then
                Msg.Mesaj("Doküman ve tüm sürümleri dosyalardan ve veritabanından kalıcı silindi.", False)
            Else
                Msg.Mesaj("Veritabanı kayıtları silindi; bazı geçici dosyalar temizlenemedi:" & Environment.NewLine & String.Join(Environment.NewLine, cleanupFailures), True)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Property Bekle As Boolean
        Get
            Return kayitTakibi.Bekle
        End Get
        Set(value As Boolean)
            kayitTakibi.Bekle = value
        End Set
    End Property

    ''' <summary>
    ''' Created lazily on first use and reused until something sets it back to Nothing.
    ''' </summary>
    Private Function FolderPermissions() As KlasorYetkiMiras
        If folderPermissionSnapshot Is Nothing Then
            folderPermissionSnapshot = New KlasorYetkiMiras(Baglan.ConnectionString, Islemler.SirketName)
        End If
        Return folderPermissionSnapshot
    End Function

    ''' <summary>
    ''' Any positive integer is padded to at least four digits: "3" or " 3 " gives "0003", and
    ''' "12345" stays "12345". Null, blank, zero, negative or non-numeric input gives "0001".
    ''' </summary>
    Private Function ParseRevizyonNo(value As Object) As String
        Dim revisionText = If(value, String.Empty).ToString().Trim()
        Dim revisionValue As Integer
        If Integer.TryParse(revisionText, revisionValue) Then
            Return If(revisionValue > 0, revisionValue.ToString("0000"), "0001")
        Else
            Return "0001"
        End If
    End Function

    ''' <summary>
    ''' Null and DBNull give an empty string, which makes DokumanYoluBul skip its date-named
    ''' candidate.
    ''' </summary>
    Private Function ParseRevizyonTarih(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then
            Return String.Empty
        End If
        Return value.ToString().Trim()
    End Function

    ''' <summary>
    ''' A positive docBagId takes precedence; otherwise the document's own id is used.
    ''' </summary>
    Private Function DosyaReferansNoGetir(docId As Integer, docBagId As Integer) As Integer
        If docBagId > 0 Then
            Return docBagId
        End If
        Return docId
    End Function

    ''' <summary>
    ''' Tries the reference id first and then docId if it differs. For each id it tries revNo,
    ''' revTar when non-blank, "00" and "0001". For docId 40, docBagId 12 and revNo "0003", the
    ''' order is 12_0003, 12_&lt;date&gt;, 12_00, 12_0001, then the same for 40. If none exists, it
    ''' returns the 12_0003 path without checking it.
    ''' </summary>
    Private Function DokumanYoluBul(klasorYolu As String, docId As Integer, docBagId As Integer, revNo As String, revTar As String, uzanti As String) As String
        Dim referansAdaylari As New List(Of Integer)
        Dim referansNo = DosyaReferansNoGetir(docId, docBagId)
        If referansNo > 0 Then referansAdaylari.Add(referansNo)
        If docId > 0 AndAlso Not referansAdaylari.Contains(docId) Then referansAdaylari.Add(docId)

        For Each referansDeger In referansAdaylari
            Dim referansliDosya = Path.Combine(klasorYolu, referansDeger.ToString() & "_" & revNo & uzanti)
            If My.Computer.FileSystem.FileExists(referansliDosya) Then Return referansliDosya

            If Not String.IsNullOrWhiteSpace(revTar) Then
                Dim revizeTarihliDosya = Path.Combine(klasorYolu, referansDeger.ToString() & "_" & revTar & uzanti)
                If My.Computer.FileSystem.FileExists(revizeTarihliDosya) Then Return revizeTarihliDosya
            End If

            Dim varsayilanRevizyonli = Path.Combine(klasorYolu, referansDeger.ToString() & "_00" & uzanti)
            If My.Computer.FileSystem.FileExists(varsayilanRevizyonli) Then Return varsayilanRevizyonli

            Dim ilkKayitlıDosya = Path.Combine(klasorYolu, referansDeger.ToString() & "_0001" & uzanti)
            If My.Computer.FileSystem.FileExists(ilkKayitlıDosya) Then Return ilkKayitlıDosya
        Next

        Dim varsayilanReferans = If(referansNo > 0, referansNo, docId)
        Return Path.Combine(klasorYolu, varsayilanReferans.ToString() & "_" & revNo & uzanti)
    End Function

    Private Sub SeciliOncekiSurumBilgisiniTemizle()
        _seciliOncekiSurumDocId = 0
        _seciliOncekiSurumDocBagId = 0
        _seciliOncekiSurumRevNo = String.Empty
        _seciliOncekiSurumRevTar = String.Empty
        _seciliOncekiSurumUzanti = String.Empty
    End Sub

    ''' <summary>
    ''' Copies the focused previous-version row into the fields; any exception clears them all, so
    ''' no half-filled state remains.
    ''' </summary>
    Private Sub SeciliOncekiSurumuGuncelle()
        Try
            If GridView3 Is Nothing OrElse GridView3.FocusedRowHandle < 0 Then
                SeciliOncekiSurumBilgisiniTemizle()
                Return
            End If

            Dim satir = GridView3.GetDataRow(GridView3.FocusedRowHandle)
            If satir Is Nothing Then
                SeciliOncekiSurumBilgisiniTemizle()
                Return
            End If

            ' DBNull is not Nothing, so it reaches ToString as an empty string and parses to 0.
            _seciliOncekiSurumDocId = ParseIntDeger(If(satir("DOCID"), "0").ToString())
            _seciliOncekiSurumDocBagId = ParseIntDeger(If(satir("DOCBAGID"), "0").ToString())
            _seciliOncekiSurumRevNo = ParseRevizyonNo(If(satir("REVNO"), "0001"))
            ' The revision date is taken from DOCUPDATEDATE.
            _seciliOncekiSurumRevTar = ParseRevizyonTarih(If(satir("DOCUPDATEDATE"), String.Empty))
            _seciliOncekiSurumUzanti = If(satir("DOCEXTENSION"), String.Empty).ToString().Trim()
        Catch
            SeciliOncekiSurumBilgisiniTemizle()
        End Try
    End Sub

    ''' <summary>
    ''' Surrounding spaces are ignored. Null, non-numeric text or values outside the Int32 range
    ''' return defaultValue.
    ''' </summary>
    Private Function ParseIntDeger(value As String, Optional defaultValue As Integer = 0) As Integer
        Dim intValue As Integer
        If Integer.TryParse(If(value, String.Empty).Trim(), intValue) Then
            Return intValue
        End If
        Return defaultValue
    End Function

    Private Function ParseLongDeger(value As String, Optional defaultValue As Long = 0) As Long
        Dim longValue As Long
        If Long.TryParse(If(value, String.Empty).Trim(), longValue) Then
            Return longValue
        End If
        Return defaultValue
    End Function

    ''' <summary>
    ''' A missing row, a missing column, DBNull or an unparsable value gives Date.MinValue, so such
    ''' rows count as oldest. Parsing follows the current culture.
    ''' </summary>
    Private Function TarihDegeriGetir(satir As DataRow, kolonAdi As String) As Date
        If satir Is Nothing OrElse Not satir.Table.Columns.Contains(kolonAdi) Then Return Date.MinValue

        Dim tarihValue As Date
        If Date.TryParse(If(satir(kolonAdi), String.Empty).ToString(), tarihValue) Then
            Return tarihValue
        End If
        Return Date.MinValue
    End Function

    ''' <summary>
    ''' A missing column gives 0, while a present but invalid REVNO counts as revision 1 through
    ''' ParseRevizyonNo.
    ''' </summary>
    Private Function RevizyonDegeriGetir(satir As DataRow) As Integer
        If satir Is Nothing OrElse Not satir.Table.Columns.Contains("REVNO") Then Return 0
        Return ParseIntDeger(ParseRevizyonNo(satir("REVNO")))
    End Function

    ''' <summary>
    ''' Rows sharing a positive DOCBAGID collapse to one key such as "BAG:12"; the others are keyed
    ''' by their own id, such as "DOC:40".
    ''' </summary>
    Private Function DokumanTekilAnahtarGetir(satir As DataRow) As String
        Dim bagId As Integer = 0
        If satir.Table.Columns.Contains("DOCBAGID") Then
            bagId = ParseIntDeger(If(satir("DOCBAGID"), "0").ToString())
        End If
        If bagId > 0 Then Return "BAG:" & bagId.ToString()
        Return "DOC:" & ParseIntDeger(CStr(satir("DOCID"))).ToString()
    End Function

    ''' <summary>
    ''' Compares the higher revision first, then the later DOCUPDATEDATE, then the larger DOCID.
    ''' Revisions 3 and 3 with equal dates and DOCIDs 41 and 40 make 41 the newer row.
    ''' </summary>
    Private Function AdayDokumanDahaYeniMi(aday As DataRow, mevcut As DataRow) As Boolean
        Dim adayRev = RevizyonDegeriGetir(aday)
        Dim mevcutRev = RevizyonDegeriGetir(mevcut)
        If adayRev <> mevcutRev Then Return adayRev > mevcutRev

        Dim adayTarih = TarihDegeriGetir(aday, "DOCUPDATEDATE")
        Dim mevcutTarih = TarihDegeriGetir(mevcut, "DOCUPDATEDATE")
        If adayTarih <> mevcutTarih Then Return adayTarih > mevcutTarih

        Return ParseIntDeger(If(aday("DOCID"), "0").ToString()) > ParseIntDeger(If(mevcut("DOCID"), "0").ToString())
    End Function

    ''' <summary>
    ''' Returns Nothing for a null input. Otherwise it keeps the newest row per key and copies those
    ''' rows into a table cloned from the source's schema, leaving the source table unchanged.
    ''' </summary>
    Private Function TekilDokumanTablosuGetir(kaynak As DataTable) As DataTable
        If kaynak Is Nothing Then Return Nothing

        Dim tekilSatirlar As New Dictionary(Of String, DataRow)(StringComparer.OrdinalIgnoreCase)
        For Each satir As DataRow In kaynak.Rows
            Dim anahtar = DokumanTekilAnahtarGetir(satir)
            If Not tekilSatirlar.ContainsKey(anahtar) Then
                tekilSatirlar.Add(anahtar, satir)
            ElseIf AdayDokumanDahaYeniMi(satir, tekilSatirlar(anahtar)) Then
                tekilSatirlar(anahtar) = satir
            End If
        Next

        Dim tekilTablo As DataTable = kaynak.Clone()
        For Each satir As DataRow In tekilSatirlar.Values
            tekilTablo.ImportRow(satir)
        Next

        Return tekilTablo
    End Function

    Private Function DokumanDetayGetir(docId As Integer) As DataRow
        ' A non-positive id returns Nothing without calling Trace.
        Return If(docId > 0, Trace.Version(docId), Nothing)
    End Function

    ''' <summary>
    ''' The bindings must follow InitializeComponent, which creates the controls they configure.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        secKullanici.DataSource = Islemler.DtKullanicilarAktif
        secKullanici.ValueMember = "KULKOD"
        secKullanici.DisplayMember = "KULADI"

        GridColumn7.ColumnEdit = New Aktiviteler
    End Sub

End Class
