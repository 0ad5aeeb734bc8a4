' Runs the document form's workflow for the selected file: opening it with the system handler,
' resetting the detail panel for a new entry, adding activities, and moving a document from draft
' to awaiting approval and then to approved and in force. The open, activity and status actions
' first call KlasorYetkileriniUygula and then read _aktifKlasorYetkisi. The workflow actions
' refuse to run while _revizyonModu or _yeniDosyaSecildi flags unsaved changes. Each status change
' writes activity records and a version entry through one SqlCommand inside a single transaction
' on the shared Baglan connection. It then reloads the folder list, refocuses the document and
' re-runs the detail load.
Imports ObredexCommon
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors
Imports ObredexKaliteCommon
Imports ObredexKaliteCommon.Obredex.Doc.Enums
Imports System.IO
Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Folder permissions are re-applied before the Goruntuleme check. An empty path or a path with
    ''' no file on disk stops with a message before any process is started.
    ''' </summary>
    Private Sub SeciliMevcutDokumaniAc()
        Try
            KlasorYetkileriniUygula()
            If Not _aktifKlasorYetkisi.Goruntuleme Then
                Msg.Mesaj("Bu klasörde dosya görüntüleme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Dim dosyaYolu = SeciliDokumanDosyaYoluGetir()
            If dosyaYolu = "" OrElse Not IO.File.Exists(dosyaYolu) Then
                Msg.Mesaj("Seçili doküman dosyası bulunamadı.", True)
                Exit Sub
            End If

            ' The path is wrapped in double quotes so that a path containing spaces reaches
            ' xdg-open as a single argument.
            Process.Start(New ProcessStartInfo("xdg-open", """" & dosyaYolu & """") With {
                .UseShellExecute = True
            })

            ' The view is recorded in the trace only when the file shown is not a newly selected
            ' one, so viewing a file picked but not yet saved leaves no view record.
            If Not _yeniDosyaSecildi Then
                Trace.RecordView(CurrentFamily(), txtRevNo.Text)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps the previous-version selection state in step with whichever row of the version grid
    ''' gains focus.
    ''' </summary>
    Private Sub GridView3_FocusedRowObjectChanged(sender As Object, e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles GridView3.FocusedRowObjectChanged
        SeciliOncekiSurumuGuncelle()
    End Sub

    Public Sub Yeni()
        ' The object returned by TakibiDurdur is disposed at End Using, so the pause in change
        ' tracking covers only this reset, including the error path.
        Using kayitTakibi.TakibiDurdur()
            Try
                ' Set while fields are cleared so that blanking txtDocID and txtDocBagId does not
                ' trigger detail reloads through their TextChanged handlers. It is cleared again
                ' both on success and in the Catch.
                _detayYukleniyor = True
                _yeniDosyaSecildi = False

                DockPanel4.Text = "Dosya Bilgileri"
                txtDocID.Text = ""
                txtDocBagId.Text = ""
                _revizeKaynakDocId = 0
                txtDocName.Text = ""
                txtDocDesc.Text = ""
                _seciliDosyaUzantisi = ""
                _seciliDosyaAdi = ""
                _seciliDosyaBoyutu = 0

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

                ' A new entry starts at revision "0001", the same value the approval actions fall
                ' back to when the revision box is blank.
                txtRevNo.Text = "0001"
                _mevcutRevizyonNo = "0001"
                txtRevTar.EditValue = Now
                txtRevizyonNotu.Text = ""

                ' The default path comes from column 1 of the current tree node. A missing node or
                ' value raises an exception that the Catch reports.
                _seciliDosyaYolu = _Node.GetValue(1).ToString.Trim

                GridControl2.DataSource = ""
                RevizyonNotuAlaniAyarla(False)
                ' Cleared before focusing and refreshing the screen, so that from here on, edits
                ' to the ID fields reload details normally.
                _detayYukleniyor = False

                txtDocName.Focus()
                DurumaGoreEkranAyarla()
                LoadTraceDetails()
                Bekle = False
            Catch ex As Exception
                _detayYukleniyor = False
                Msg.Hata(ex)
            End Try
        End Using
    End Sub

    Private Sub SimpleButton2_Click(sender As Object, e As EventArgs) Handles SimpleButton2.Click
        Try
            KlasorYetkileriniUygula()
            ' The checks run in a fixed order: unsaved changes, then write permission, then a
            ' selected document. "0" counts as no document, the same as an empty ID.
            If _revizyonModu OrElse _yeniDosyaSecildi Then
                Msg.Mesaj("Önce dosya ve revizyon değişikliklerini kaydediniz.", True)
                Exit Sub
            End If

            If Not _aktifKlasorYetkisi.Yazma Then
                Msg.Mesaj("Bu klasörde aktivite ekleme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            If txtDocID.Text.Trim = "" OrElse txtDocID.Text.Trim = "0" Then
                Msg.Mesaj("Önce bir doküman seçiniz.", True)
                Exit Sub
            End If

            Dim aktiviteFormu As New FrmAktivite(Modul.Dokuman, CurrentFamily(), "", txtRevNo.Text)
            aktiviteFormu.Yeni()
            aktiviteFormu.ShowDialog()
            ' A form shown with ShowDialog is not disposed on close, so it is disposed here before
            ' the activity list is reloaded.
            aktiviteFormu.Dispose()
            AktiviteleriYukle()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub txtDocID_TextChanged(sender As Object, e As EventArgs) Handles txtDocID.TextChanged
        Try
            ' Skipped while details are being filled in by code. The status actions also call this
            ' handler directly, with Nothing, to force a reload.
            If _detayYukleniyor Then Exit Sub
            SeciliSekmeyeGoreDetayGridleriniYukle()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub OncekiSurumleriYukle()
        ' Without read permission, or with no positive family ID, the version grid is emptied
        ' rather than left showing another document's versions.
        If Not _aktifKlasorYetkisi.Okuma OrElse CurrentFamily() <= 0 Then
            GridControl3.DataSource = Nothing
            Exit Sub
        End If

        Dim table = Trace.Versions(CurrentFamily(), False)
        ' The table is enriched and given icons before binding, then its columns are set up and
        ' the selection state is refreshed against the new rows.
        EnrichVersions(table)
        DecorateDocumentIcons(table)
        GridControl3.DataSource = table
        ListeSutunlariniAyarla(GridView3)
        SeciliOncekiSurumuGuncelle()
    End Sub

    Private Sub txtDocBagId_TextChanged(sender As Object, e As EventArgs) Handles txtDocBagId.TextChanged
        If _detayYukleniyor Then Exit Sub
        SeciliSekmeyeGoreDetayGridleriniYukle()
    End Sub

    Private Sub BarButtonItem5_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem5.ItemClick
        Try
            KlasorYetkileriniUygula()
            If _revizyonModu OrElse _yeniDosyaSecildi Then
                Msg.Mesaj("Önce dosya ve revizyon değişikliklerini kaydediniz.", True)
                Exit Sub
            End If

            If Not _aktifKlasorYetkisi.Okuma OrElse Not _aktifKlasorYetkisi.OnayaGonderme Then
                Msg.Mesaj("Bu klasörde onaya gönderme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            ' An ID that is blank or does not parse yields 0 and is rejected, so only saved
            ' documents can be sent for approval.
            Dim docId = ParseIntDeger(txtDocID.Text, 0)
            If docId <= 0 Then
                Msg.Mesaj("Önce doküman kaydı oluşturunuz.", True)
                Exit Sub
            End If

            ' Only a document whose status for this ID and link ID is Taslak goes on. Any other
            ' status, including one already awaiting approval, stops with a message.
            Select Case DokumanDurumuGetir(docId, ParseIntDeger(txtDocBagId.Text, 0))
                Case DokumanDurum.Taslak
                    ' devam
                Case Else
                    Msg.Mesaj("Sadece taslak durumundaki dokümanlar onaya gönderilebilir.", True)
                    Exit Sub
            End Select

            ' The shared connection is opened only if it is closed, and it is left open
            ' afterwards.
            If Baglan.State = ConnectionState.Closed Then Baglan.Open()
            ' The activity and the version entry share one transaction. If either throws before
            ' Commit, disposing the uncommitted transaction rolls both back and the Catch shows
            ' the error.
            Using transaction = Baglan.BeginTransaction()
                Using cmd As New SqlCommand With {
                    .Connection = Baglan,
                    .Transaction = transaction
                }
                    Dim aktivite As New IslAktivite(cmd)
                    ' A blank revision is saved as "0001"; otherwise the text is passed through
                    ' ParseRevizyonNo, so the activity and the version row carry the same value.
                    Dim revizyonNo = If(txtRevNo.Text.Trim = "", "0001", ParseRevizyonNo(txtRevNo.Text.Trim))
                    aktivite.Create(Modul.Dokuman, AktiviteTipi.DiDokumanOnayBekliyor, "", Islemler.KulKod, DosyaReferansNoGetir(docId, ParseIntDeger(txtDocBagId.Text, 0)), "", $"{Islemler.KulAdi} tarafından onaya gönderildi.", revizyonNo)
                    ' Passes 1 as the version's state argument, where the approval action passes 2
                    ' for the same document.
                    Trace.SaveVersion(cmd, docId, CurrentFamily(), revizyonNo, 1, Nothing)
                    transaction.Commit()
                End Using
            End Using

            Msg.Mesaj("Doküman onaya gönderildi.", False)
            ' The refresh runs only after a successful commit: the folder list is reloaded, the
            ' grid row is refocused, the screen state is recomputed and the detail grids are
            ' reloaded.
            Dosyalar(ParseIntDeger(lblFolderID.Caption, 0))
            GriddeDokumanaOdaklan(docId)
            DurumaGoreEkranAyarla()
            txtDocID_TextChanged(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        Try
            KlasorYetkileriniUygula()
            If _revizyonModu OrElse _yeniDosyaSecildi Then
                Msg.Mesaj("Önce dosya ve revizyon değişikliklerini kaydediniz.", True)
                Exit Sub
            End If

            ' Approval needs both read and approve rights in the current folder, and only a
            ' document in the OnayBekliyor status can pass the check below.
            If Not _aktifKlasorYetkisi.Okuma OrElse Not _aktifKlasorYetkisi.Onaylama Then
                Msg.Mesaj("Bu klasörde onay yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Dim docId = ParseIntDeger(txtDocID.Text, 0)
            If docId <= 0 Then
                Msg.Mesaj("Onay için geçerli bir doküman seçiniz.", True)
                Exit Sub
            End If

            Select Case DokumanDurumuGetir(docId, ParseIntDeger(txtDocBagId.Text, 0))
                Case DokumanDurum.OnayBekliyor
                    ' devam
                Case Else
                    Msg.Mesaj("Sadece onay bekleyen dokümanlar yürürlüğe alınabilir.", True)
                    Exit Sub
            End Select

            If Baglan.State = ConnectionState.Closed Then Baglan.Open()
            Using transaction = Baglan.BeginTransaction()
                Using cmd As New SqlCommand With {
                    .Connection = Baglan,
                    .Transaction = transaction
                }
                    Dim aktivite As New IslAktivite(cmd)
                    Dim revizyonNo = If(txtRevNo.Text.Trim = "", "0001", ParseRevizyonNo(txtRevNo.Text.Trim))
                    ' Two activities, approved and put into force, are written with the same
                    ' reference and revision within one transaction, so both are saved or neither
                    ' is.
                    aktivite.Create(Modul.Dokuman, AktiviteTipi.DiDokumanOnaylandi, "", Islemler.KulKod, DosyaReferansNoGetir(docId, ParseIntDeger(txtDocBagId.Text, 0)), "", $"{Islemler.KulAdi} tarafından onaylandı.", revizyonNo)
                    aktivite.Create(Modul.Dokuman, AktiviteTipi.DiDokumanYurutuldu, "", Islemler.KulKod, DosyaReferansNoGetir(docId, ParseIntDeger(txtDocBagId.Text, 0)), "", "Doküman yürürlüğe alındı.", revizyonNo)
                    Trace.SaveVersion(cmd, docId, CurrentFamily(), revizyonNo, 2, Nothing)
                    transaction.Commit()
                End Using
            End Using

            ' Reset only after the commit succeeds; a failed approval leaves catalogueMode
            ' unchanged.
            catalogueMode = 0
            Msg.Mesaj("Doküman onaylandı ve yürürlüğe alındı.", False)
            Dosyalar(ParseIntDeger(lblFolderID.Caption, 0))
            GriddeDokumanaOdaklan(docId)
            DurumaGoreEkranAyarla()
            txtDocID_TextChanged(Nothing, EventArgs.Empty)
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub GridView1_KeyDown(sender As Object, e As KeyEventArgs) Handles GridView1.KeyDown
        Try
            ' Only the Delete key acts. Handled is set only if SeciliDokumaniSil returns without
            ' throwing, so other keys reach the grid as usual.
            If e.KeyCode <> Keys.Delete Then Exit Sub
            SeciliDokumaniSil()
            e.Handled = True
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' MyBase.Dispose runs in the Finally, so the form is still disposed even if disposing the
        ' component container throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
