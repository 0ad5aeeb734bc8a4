Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraBars.Docking2010
Imports DevExpress.XtraEditors
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Navigation
Imports DevExpress.XtraTreeList
Imports ObredexCommon
Imports ObredexKaliteCommon
Imports ObredexForms

Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Saves a new document, updates the current one, or creates a new revision. Database writes
    ''' and the file copy are tied together so that a failure undoes both.
    ''' </summary>
    Private Sub BarButtonItem1_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        Try
            KlasorYetkileriniUygula()
            ' Permissions are recomputed for the current folder before the write check.
            If Not _aktifKlasorYetkisi.Yazma Then
                Msg.Mesaj("Bu klasörde kayıt güncelleme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Dim kayitDocId As Integer = ParseIntDeger(txtDocID.Text, 0)
            Dim kayitParentId As Integer = ParseIntDeger(txtDocBagId.Text, 0)
            Dim dokumanDurum As DokumanDurum = DokumanDurumuGetir(kayitDocId, kayitParentId)

            ' Draft and rejected documents can always be saved. A document in force can be saved
            ' only in revision mode.
            If dokumanDurum <> DokumanDurum.Taslak AndAlso dokumanDurum <> DokumanDurum.Reddedildi AndAlso
                (Not _revizyonModu OrElse dokumanDurum <> DokumanDurum.Yururlukte) Then
                Msg.Mesaj("Sadece taslak veya reddedilmiş dokümanlarda kayıt işlemi yapılabilir.", True)
                Exit Sub
            End If

            Dim DocID = ParseIntDeger(txtDocID.Text, 0)
            Dim ParentDocID = ParseIntDeger(txtDocBagId.Text, 0)

            If DocID = 0 Then
                If _seciliDosyaYolu.Trim = "" Then
                    Msg.Mesaj("Lütfen Doküman Seçimi Yapınız ...", True)
                    Exit Sub
                Else
                    If My.Computer.FileSystem.FileExists(_seciliDosyaYolu.Trim & _seciliDosyaAdi.Trim) = False Then
                        Msg.Mesaj("Belirtmiş Olduğunuz Doküman Bulunamadı ...", True)
                        Exit Sub
                    End If
                End If
            End If

            If txtDocName.Text.Trim = "" Then
                Msg.Mesaj("Lütfen Doküman Adı Giriniz ...", True)
                txtDocName.Focus()
                Exit Sub
            End If

            If _Node Is Nothing Then
                Msg.Mesaj("Önce kayıt yapılacak klasörü seçiniz.", True)
                Exit Sub
            End If

            Dim FilePath As String = _Node.GetValue(1).ToString()
            ' An empty revision number is saved as "0001".
            Dim RevNo As String = If(txtRevNo.Text.Trim = "", "0001", ParseRevizyonNo(txtRevNo.Text))
            Dim DocExtension = _seciliDosyaUzantisi.Trim
            Dim kaynakDosyaYolu As String = Path.Combine(_seciliDosyaYolu.Trim, _seciliDosyaAdi.Trim)
            Dim DocSize As Long = _seciliDosyaBoyutu
            Dim revizyonKaynakDocBagId As Integer = ParentDocID
            ' A new revision row is made only in revision mode, with a family id, a known current
            ' revision number and a different number typed. If revision mode keeps the same
            ' number, the existing row is updated instead.
            Dim revizyonOlusacak As Boolean = _revizyonModu AndAlso revizyonKaynakDocBagId > 0 AndAlso
                Not _mevcutRevizyonNo.Trim = "" AndAlso _mevcutRevizyonNo.Trim <> RevNo
            Dim revizyonNotu As String = txtRevizyonNotu.Text.Trim

            If revizyonOlusacak AndAlso revizyonNotu = "" Then
                Msg.Mesaj("Revizyon işlemlerinde revizyon notu girmek zorunludur.", True)
                txtRevizyonNotu.Focus()
                Exit Sub
            End If

            ' A new record, revision mode or a newly chosen file all require a newly selected
            ' source file that still exists on disk.
            If (DocID = 0 OrElse _revizyonModu OrElse _yeniDosyaSecildi) AndAlso
               (Not _yeniDosyaSecildi OrElse Not File.Exists(kaynakDosyaYolu)) Then
                Msg.Mesaj("Kaydetmeden önce yeni doküman dosyasını seçiniz.", True)
                Exit Sub
            End If

            Dim yeniDosyaYolu As String = String.Empty
            Dim dosyaKopyalandi As Boolean = False
            Dim gecmisDosyaYedegi As String = String.Empty
            Dim dosyaIslemiTamamlandi As Boolean = False

            ' The connection is reopened so the transaction starts on a fresh open connection.
            If Baglan.State = ConnectionState.Open Then
                Baglan.Close()
            End If
            Baglan.Open()
            Dim oTrans As SqlTransaction = Baglan.BeginTransaction()
            Dim oCmd As New SqlCommand With {.Connection = Baglan, .Transaction = oTrans}
            ' The activity writer is handed the transactional command.
            Dim aktivite As New IslAktivite(oCmd)

            Try
                If revizyonOlusacak Then
                    ' UPDLOCK and HOLDLOCK hold the family's rows until commit, so two users
                    ' revising the same family wait on each other. If the largest DOCID in the
                    ' family is not the row opened for revision, a newer version exists and the
                    ' save is refused. NULLIF/ISNULL count a root row whose DOCBAGID is 0 or NULL
                    ' as its own family.
                    oCmd.CommandText = "SELECT MAX(DOCID) FROM " & Islemler.SirketName & "..TDOCUMENT WITH(UPDLOCK,HOLDLOCK) " &
                                       "WHERE ISNULL(NULLIF(DOCBAGID,0),DOCID)=@REFNO"
                    oCmd.Parameters.AddWithValue("@REFNO", revizyonKaynakDocBagId)
                    If ParseIntDeger(oCmd.ExecuteScalar, 0) <> _revizeKaynakDocId Then
                        Throw New InvalidOperationException("Dokümanın daha yeni bir sürümü var. Listeyi yenileyip son sürümü revizyona alınız.")
                    End If
                End If

                If DocID <> 0 AndAlso Not revizyonOlusacak Then
                    ' With no family id, the document is treated as the root of its own family.
                    If revizyonKaynakDocBagId <= 0 Then
                        revizyonKaynakDocBagId = DocID
                    End If

                    ' Clearing is needed because @REFNO from the lock query is still on the
                    ' command.
                    oCmd.Parameters.Clear()
                    oCmd.CommandText = "UPDATE " & Islemler.SirketName & "..TDOCUMENT SET " &
                                        "DOCNAME=@DOCNAME, " &
                                        "DOCCAPTION=@DOCCAPTION, " &
                                        "DOCEXTENSION=@DOCEXTENSION, " &
                                        "DOCSIZE=@DOCSIZE, " &
                                        "DOCPRIVATE1=@DOCPRIVATE1, " &
                                        "DOCPRIVATE2=@DOCPRIVATE2, " &
                                        "DOCPRIVATE3=@DOCPRIVATE3, " &
                                        "DOCPRIVATE4=@DOCPRIVATE4, " &
                                        "DOCPRIVATE5=@DOCPRIVATE5, " &
                                        "DOCPRIVATE6=@DOCPRIVATE6, " &
                                        "DOCPRIVATE7=@DOCPRIVATE7, " &
                                        "DOCPRIVATE8=@DOCPRIVATE8, " &
                                        "DOCPRIVATE9=@DOCPRIVATE9, " &
                                        "DOCPRIVATE10=@DOCPRIVATE10, " &
                                        "DOCBAGID=@DOCBAGID, " &
                                        "DOCPATH=@DOCPATH, " &
                                        "DOCDESCRIPTION=@DOCDESCRIPTION " &
                                        "WHERE DOCID=@DOCID"
                    oCmd.Parameters.AddWithValue("@DOCNAME", _seciliDosyaAdi.Trim())
                    oCmd.Parameters.AddWithValue("@DOCCAPTION", txtDocName.Text.Trim())
                    oCmd.Parameters.AddWithValue("@DOCEXTENSION", DocExtension)
                    oCmd.Parameters.AddWithValue("@DOCSIZE", DocSize)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE1", txtOA1.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE2", txtOA2.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE3", txtOA3.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE4", txtOA4.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE5", txtOA5.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE6", txtOA6.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE7", txtOA7.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE8", txtOA8.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE9", txtOA9.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE10", txtOA10.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCBAGID", revizyonKaynakDocBagId)
                    ' The folder value is joined to the file name without a separator, so the
                    ' tree's folder path must end with one.
                    oCmd.Parameters.AddWithValue("@DOCPATH", _Node.GetValue(1).ToString() + _seciliDosyaAdi.Trim)
                    oCmd.Parameters.AddWithValue("@DOCDESCRIPTION", txtDocDesc.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCID", DocID)
                    oCmd.ExecuteNonQuery()

                    If Not revizyonOlusacak Then
                        aktivite.Create(Obredex.Doc.Enums.Modul.Dokuman, Obredex.Doc.Enums.AktiviteType.Duzeltme, "", Islemler.KulKod, DosyaReferansNoGetir(DocID, revizyonKaynakDocBagId), "", _
                                        Islemler.KulAdi & " Tarafından Düzenlendi.", RevNo)
                    Else
                        aktivite.Create(Obredex.Doc.Enums.Modul.Dokuman, 3, revizyonNotu, Islemler.KulKod, DosyaReferansNoGetir(DocID, revizyonKaynakDocBagId), "",
                                        Islemler.KulAdi & " tarafından revize edildi.", RevNo)
                    End If
                Else
                    ' This path inserts either a brand-new document or a new revision row. A
                    ' negative family id is stored as 0.
                    If revizyonKaynakDocBagId < 0 Then
                        revizyonKaynakDocBagId = 0
                    End If

                    oCmd.Parameters.Clear()
                    oCmd.CommandText = "INSERT INTO " & Islemler.SirketName & "..TDOCUMENT" &
                    "(DOCFOLID, DOCNAME, DOCCAPTION, DOCEXTENSION, DOCSIZE, DOCPRIVATE1, DOCPRIVATE2, DOCPRIVATE3, DOCPRIVATE4, DOCPRIVATE5, " &
                    "DOCPRIVATE6, DOCPRIVATE7, DOCPRIVATE8, DOCPRIVATE9, DOCPRIVATE10, DOCPATH, DOCDESCRIPTION, DOCBAGID) " &
                    "VALUES(@DOCFOLID, @DOCNAME, @DOCCAPTION, @DOCEXTENSION, @DOCSIZE, @DOCPRIVATE1, @DOCPRIVATE2, @DOCPRIVATE3, @DOCPRIVATE4, @DOCPRIVATE5, " &
                    "@DOCPRIVATE6, @DOCPRIVATE7, @DOCPRIVATE8, @DOCPRIVATE9, @DOCPRIVATE10, @DOCPATH, @DOCDESCRIPTION, @DOCBAGID); SELECT CAST(SCOPE_IDENTITY() AS INT)"
                    oCmd.Parameters.AddWithValue("@DOCFOLID", ParseIntDeger(lblFolderID.Caption, 0))
                    oCmd.Parameters.AddWithValue("@DOCNAME", _seciliDosyaAdi.Trim())
                    oCmd.Parameters.AddWithValue("@DOCCAPTION", txtDocName.Text.Trim())
                    oCmd.Parameters.AddWithValue("@DOCEXTENSION", DocExtension)
                    oCmd.Parameters.AddWithValue("@DOCSIZE", DocSize)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE1", txtOA1.Text.Trim())
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE2", txtOA2.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE3", txtOA3.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE4", txtOA4.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE5", txtOA5.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE6", txtOA6.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE7", txtOA7.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE8", txtOA8.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE9", txtOA9.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPRIVATE10", txtOA10.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCPATH", _Node.GetValue(1).ToString() + _seciliDosyaAdi.Trim)
                    oCmd.Parameters.AddWithValue("@DOCDESCRIPTION", txtDocDesc.Text.Trim)
                    oCmd.Parameters.AddWithValue("@DOCBAGID", revizyonKaynakDocBagId)

                    ' The batch ends with SCOPE_IDENTITY cast to INT, so this returns the new
                    ' DOCID.
                    DocID = oCmd.ExecuteScalar()
                    ' A new root document becomes its own family by setting DOCBAGID to its own
                    ' DOCID. Family queries then include it.
                    If revizyonKaynakDocBagId = 0 Then
                        revizyonKaynakDocBagId = DocID
                        oCmd.Parameters.Clear()
                        oCmd.CommandText = "UPDATE " & Islemler.SirketName & "..TDOCUMENT SET DOCBAGID=@DOCBAGID WHERE DOCID=@DOCID"
                        oCmd.Parameters.AddWithValue("@DOCBAGID", revizyonKaynakDocBagId)
                        oCmd.Parameters.AddWithValue("@DOCID", DocID)
                        oCmd.ExecuteNonQuery()
                    End If

                    If revizyonOlusacak Then
                        aktivite.Create(Obredex.Doc.Enums.Modul.Dokuman, 3, revizyonNotu, Islemler.KulKod, DosyaReferansNoGetir(DocID, revizyonKaynakDocBagId), "",
                                        Islemler.KulAdi & " tarafından revize edildi.", RevNo)
                    Else
                        aktivite.Create(Obredex.Doc.Enums.Modul.Dokuman, Obredex.Doc.Enums.AktiviteType.Ekleme, "", Islemler.KulKod, DosyaReferansNoGetir(DocID, revizyonKaynakDocBagId), "", _
                                        Islemler.KulAdi & " Tarafından Oluşturuldu.", RevNo)
                    End If
                End If

                Dim referansNo As Integer = DosyaReferansNoGetir(DocID, revizyonKaynakDocBagId)
                ' The stored file name is referansNo_RevNo plus the extension, for example 42 and
                ' "0002" with ".pdf" give "42_0002.pdf". The extension is appended as is, so it
                ' must carry its own leading dot.
                yeniDosyaYolu = Path.Combine(FilePath, referansNo.ToString() & "_" & RevNo & DocExtension)

                ' With no new file chosen, only metadata is saved, no file is touched and no hash
                ' is recorded.
                If _yeniDosyaSecildi Then
                    ' A new revision must never overwrite an existing file. A plain update may
                    ' replace it, but only after the backup copy exists.
                    If File.Exists(yeniDosyaYolu) Then
                        If revizyonOlusacak Then
                            '' üretilen yeni revizyonun dosyasi zaten varsa önceki sürüm üzerine yazma.
                            Throw New IOException("Bu revizyonun dosyası zaten var. Önceki sürümün üzerine yazılamaz.")
                        End If

                        ' The GUID suffix makes the backup name unique, for example
                        ' "42_0001.pdf.<32 hex chars>.bak". Copying with overwrite False means an
                        ' existing file is never replaced by the backup.
                        gecmisDosyaYedegi = yeniDosyaYolu & "." & Guid.NewGuid().ToString("N") & ".bak"
                        File.Copy(yeniDosyaYolu, gecmisDosyaYedegi, False)
                        File.Copy(kaynakDosyaYolu, yeniDosyaYolu, True)
                    Else
                        ' Copying with overwrite False fails rather than replace a file. The flag
                        ' marks the file as created here, so rollback deletes it.
                        File.Copy(kaynakDosyaYolu, yeniDosyaYolu, False)
                        dosyaKopyalandi = True
                    End If
                End If

                '' revizyon surum kaydi
                Trace.SaveVersion(oCmd, DocID, revizyonKaynakDocBagId, RevNo, 0, If(_yeniDosyaSecildi, DokumanIzlenebilirlik.HashFile(yeniDosyaYolu), Nothing))
                ' Commit comes only after the file copy and the version record, so a failed copy
                ' never leaves a committed row pointing at a missing file.
                oTrans.Commit()
                dosyaIslemiTamamlandi = True
            Catch
                ' On any failure the database is rolled back and the file side is undone. A
                ' backed-up earlier file is copied back over the target, and a file this call
                ' created is deleted. Then the error is rethrown to the outer handler. Rollback can
                ' itself throw when the server has already ended the transaction, so it is wrapped.
                Try
                    oTrans.Rollback()
                Catch
                End Try
                If gecmisDosyaYedegi <> "" AndAlso File.Exists(gecmisDosyaYedegi) Then
                    File.Copy(gecmisDosyaYedegi, yeniDosyaYolu, True)
                End If
                If dosyaKopyalandi AndAlso File.Exists(yeniDosyaYolu) Then
                    File.Delete(yeniDosyaYolu)
                End If
                ' Set so that Finally deletes the backup after it has been restored.
                dosyaIslemiTamamlandi = True
                Throw
            Finally
                oTrans.Dispose()
                ' The backup is removed only once the outcome is settled, either committed or
                ' restored. Delete errors are only logged, so a save that succeeded is not
                ' reported as failed.
                If dosyaIslemiTamamlandi AndAlso gecmisDosyaYedegi <> "" AndAlso File.Exists(gecmisDosyaYedegi) Then
                    Try
                        File.Delete(gecmisDosyaYedegi)
                    Catch ex As IOException
                        Debug.WriteLine(ex.Message)
                    Catch ex As UnauthorizedAccessException
                        Debug.WriteLine(ex.Message)
                    End Try
                End If
            End Try
            _yeniDosyaSecildi = False
            DockPanel4.Text = "Dosya Bilgileri"

            ' After a save the file lives in the folder, so later path lookups use the folder
            ' path.
            _seciliDosyaYolu = _Node.GetValue(1).ToString().Trim

            txtDocID.Text = DocID
            txtDocBagId.Text = If(revizyonKaynakDocBagId > 0, revizyonKaynakDocBagId, DocID).ToString
            txtRevizyonNotu.Text = revizyonNotu
            ' Clears the revision state so the next save is not treated as a revision of the old
            ' source row.
            _revizeKaynakDocId = 0
            RevizyonNotuAlaniAyarla(False)
            catalogueMode = 1
            Bekle = False

            Msg.Mesaj(Msg.Saved, False)

            ' The folder list is reloaded and focus is returned to the saved row.
            Dosyalar(ParseIntDeger(lblFolderID.Caption, 0))
            GriddeDokumanaOdaklan(DocID)
            DurumaGoreEkranAyarla()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the form from the focused grid row. The work runs inside the scope from
    ''' kayitTakibi.TakibiDurdur(), which is disposed on every exit, including the early Exit Sub.
    ''' </summary>
    Private Sub SeciliDokumanBilgileriniYukle()
        Using kayitTakibi.TakibiDurdur()

            Try
                SuspendLayout()
                LayoutControl1.SuspendLayout()
                If GridView1.FocusedRowHandle >= 0 Then
                    If Not _aktifKlasorYetkisi.Okuma Then
                        Exit Sub
                    End If

                    ' While this is set, the row-leave, node-focus and tab-change handlers skip
                    ' their prompts and reloads.
                    _detayYukleniyor = True

                    '' odaktaki dokumani getir
                    Dim DocID As Integer = CType(GridView1.GetFocusedRowCellValue("DOCID").ToString.Trim, Integer)
                    Dim dokumanKaydi As New ObredexKaliteCommon.DOCUMENT
                    ' This may return Nothing, in which case the grid row's own cells are used.
                    Dim kayitAnlik As DataRow = DokumanDetayGetir(DocID)

                    If Not kayitAnlik Is Nothing Then
                        dokumanKaydi.DOCID = DocID
                        dokumanKaydi.DOCNAME = kayitAnlik("DOCNAME").ToString()
                        dokumanKaydi.DOCCAPTION = kayitAnlik("DOCCAPTION").ToString()
                        dokumanKaydi.DOCEXTENSION = kayitAnlik("DOCEXTENSION").ToString()
                        dokumanKaydi.DOCSIZE = CType(kayitAnlik("DOCSIZE"), Decimal)
                        dokumanKaydi.DOCBAGID = ParseIntDeger(kayitAnlik("DOCBAGID").ToString(), 0)
                        dokumanKaydi.DOCDESCRIPTION = kayitAnlik("DOCDESCRIPTION").ToString()
                        dokumanKaydi.DOCPRIVATE1 = kayitAnlik("DOCPRIVATE1").ToString()
                        dokumanKaydi.DOCPRIVATE2 = kayitAnlik("DOCPRIVATE2").ToString()
                        dokumanKaydi.DOCPRIVATE3 = kayitAnlik("DOCPRIVATE3").ToString()
                        dokumanKaydi.DOCPRIVATE4 = kayitAnlik("DOCPRIVATE4").ToString()
                        dokumanKaydi.DOCPRIVATE5 = kayitAnlik("DOCPRIVATE5").ToString()
                        dokumanKaydi.DOCPRIVATE6 = kayitAnlik("DOCPRIVATE6").ToString()
                        dokumanKaydi.DOCPRIVATE7 = kayitAnlik("DOCPRIVATE7").ToString()
                        dokumanKaydi.DOCPRIVATE8 = kayitAnlik("DOCPRIVATE8").ToString()
                        dokumanKaydi.DOCPRIVATE9 = kayitAnlik("DOCPRIVATE9").ToString()
                        dokumanKaydi.DOCPRIVATE10 = kayitAnlik("DOCPRIVATE10").ToString()
                        dokumanKaydi.REVNO = ParseRevizyonNo(kayitAnlik("REVNO"))
                        ' REVTAR is copied only when it parses as a date. Otherwise it keeps its
                        ' default value.
                        If IsDate(kayitAnlik("REVTAR").ToString()) Then
                            dokumanKaydi.REVTAR = CType(kayitAnlik("REVTAR"), Date)
                        End If
                    Else
                        ' In the fallback, empty cells become empty strings, the revision number
                        ' defaults to "0001" and the date defaults to now.
                        dokumanKaydi.DOCID = DocID
                        dokumanKaydi.DOCNAME = If(GridView1.GetFocusedRowCellValue("DOCNAME"), "").ToString()
                        dokumanKaydi.DOCCAPTION = If(GridView1.GetFocusedRowCellValue("DOCCAPTION"), "").ToString()
                        dokumanKaydi.DOCEXTENSION = If(GridView1.GetFocusedRowCellValue("DOCEXTENSION"), "").ToString()
                        dokumanKaydi.DOCSIZE = CType(If(IsDBNull(GridView1.GetFocusedRowCellValue("DOCSIZE")), 0, GridView1.GetFocusedRowCellValue("DOCSIZE")), Decimal)
                        dokumanKaydi.DOCBAGID = ParseIntDeger(If(GridView1.GetFocusedRowCellValue("DOCBAGID"), "0").ToString(), 0)
                        dokumanKaydi.DOCDESCRIPTION = If(GridView1.GetFocusedRowCellValue("DOCDESCRIPTION"), "").ToString()
                        dokumanKaydi.REVNO = ParseRevizyonNo(If(GridView1.GetFocusedRowCellValue("REVNO"), "0001"))
                        dokumanKaydi.REVTAR = Date.Now
                    End If

                    Dim dosyaUzantisi = dokumanKaydi.DOCEXTENSION

                    txtDocBagId.Text = dokumanKaydi.DOCBAGID.ToString
                    txtDocID.Text = dokumanKaydi.DOCID.ToString
                    txtDocName.Text = dokumanKaydi.DOCCAPTION
                    _seciliDosyaUzantisi = dosyaUzantisi
                    _seciliDosyaAdi = dokumanKaydi.DOCNAME
                    _seciliDosyaBoyutu = CLng(Val(dokumanKaydi.DOCSIZE.ToString))
                    txtOA1.Text = dokumanKaydi.DOCPRIVATE1
                    txtOA2.Text = dokumanKaydi.DOCPRIVATE2
                    txtOA3.Text = dokumanKaydi.DOCPRIVATE3
                    txtOA4.Text = dokumanKaydi.DOCPRIVATE4
                    txtOA5.Text = dokumanKaydi.DOCPRIVATE5
                    txtOA6.Text = dokumanKaydi.DOCPRIVATE6
                    txtOA7.Text = dokumanKaydi.DOCPRIVATE7
                    txtOA8.Text = dokumanKaydi.DOCPRIVATE8
                    txtOA9.Text = dokumanKaydi.DOCPRIVATE9
                    txtOA10.Text = dokumanKaydi.DOCPRIVATE10
                    txtDocDesc.Text = dokumanKaydi.DOCDESCRIPTION
                    txtRevizyonNotu.Text = RevizyonNotuGorunumuGetir(dokumanKaydi.DOCID, dokumanKaydi.DOCBAGID, dokumanKaydi.REVNO, dokumanKaydi.DOCDESCRIPTION)
                    ' Loading a document drops any pending file choice and revision state, so a
                    ' following save updates metadata only.
                    _yeniDosyaSecildi = False
                    DockPanel4.Text = "Dosya Bilgileri"
                    _revizeKaynakDocId = 0
                    _seciliDosyaYolu = _Node.GetValue(1).ToString().Trim
                    txtRevNo.Text = dokumanKaydi.REVNO
                    _mevcutRevizyonNo = dokumanKaydi.REVNO
                    RevizyonNotuAlaniAyarla(False)

                    ' A year at or below 1901 is treated as unset, which covers the default Date
                    ' with year 1, and today is shown instead.
                    If dokumanKaydi.REVTAR.Year > 1901 Then
                        txtRevTar.EditValue = dokumanKaydi.REVTAR
                    Else
                        txtRevTar.EditValue = Date.Now
                    End If
                Else
                    '' secili kayit yoksa formu temiz bir sekilde sifirla
                    Yeni()
                End If

                _detayYukleniyor = False
                SeciliSekmeyeGoreDetayGridleriniYukle()
                DurumaGoreEkranAyarla()
                LoadTraceDetails()
                Bekle = False
            Catch ex As Exception
                ' Cleared on error as well, so the guard does not stay set and silence the
                ' unsaved-change prompts.
                _detayYukleniyor = False
                Msg.Hata(ex)
            Finally
                LayoutControl1.ResumeLayout()
                ResumeLayout()
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The load is deferred with BeginInvoke. Each focus change bumps the version counter, so when
    ''' focus moves across five rows quickly only the last queued load runs. A load is also dropped
    ''' if the row it was queued for is no longer focused.
    ''' </summary>
    Private Sub GridView1_FocusedRowObjectChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowObjectChangedEventArgs) Handles GridView1.FocusedRowObjectChanged
        If _ortaGridYukleniyor Then Exit Sub

        Dim hedefRowHandle As Integer = GridView1.FocusedRowHandle
        Dim yukleme As Integer = Threading.Interlocked.Increment(_detayYuklemeVersiyonu)
        BeginInvoke(New MethodInvoker(Sub()
                                          If yukleme <> _detayYuklemeVersiyonu OrElse GridView1.FocusedRowHandle <> hedefRowHandle Then Exit Sub
                                          SeciliDokumanBilgileriniYukle()
                                      End Sub))
    End Sub

    ''' <summary>
    ''' Leaving a row with a pending file or revision asks first. The prompt is skipped while the
    ''' grid or details are reloading.
    ''' </summary>
    Private Sub GridView1_BeforeLeaveRow(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles GridView1.BeforeLeaveRow
        If _ortaGridYukleniyor OrElse _detayYukleniyor Then Exit Sub
        If _revizyonModu OrElse _yeniDosyaSecildi Then
            e.Allow = Msg.Sor("Kaydedilmemiş dosya değişikliklerini bırakıp başka bir dokümana geçmek istiyor musunuz?", True) = DialogResult.OK
        End If
    End Sub

    ''' <summary>
    ''' Same rule for switching folders, skipped while the explorer tree is rebuilt.
    ''' </summary>
    Private Sub TreeList1_BeforeFocusNode(ByVal sender As Object, ByVal e As DevExpress.XtraTreeList.BeforeFocusNodeEventArgs) Handles TreeList1.BeforeFocusNode
        If _detayYukleniyor OrElse explorerRebuilding Then Exit Sub
        If _revizyonModu OrElse _yeniDosyaSecildi Then
            e.CanFocus = Msg.Sor("Kaydedilmemiş dosya değişikliklerini bırakıp başka bir klasöre geçmek istiyor musunuz?", True) = DialogResult.OK
        End If
    End Sub

    Private Sub TabPane1_SelectedPageChanged(ByVal sender As Object, _
                                                ByVal e As DevExpress.XtraBars.Navigation.SelectedPageChangedEventArgs) _
                                                Handles TabPane1.SelectedPageChanged
        If _detayYukleniyor Then Exit Sub
        SeciliSekmeyeGoreDetayGridleriniYukle()
    End Sub

    ''' <summary>
    ''' Buttons are matched by caption text, so renaming a caption disconnects its action.
    ''' </summary>
    Private Sub DockPanelDosyaGezgini_CustomButtonClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Docking2010.ButtonEventArgs) Handles DockPanelDosyaGezgini.CustomButtonClick
        Try
            Dim btnTipi As String = If(CType(e.Button, IBaseButton).Properties.Caption, String.Empty).Trim()

            Select Case btnTipi
                Case "Aç"
                    SeciliMevcutDokumaniAc()
                Case "Dışa Ver"
                    Try
                        Dim frmExport As New FrmExport(GridView1, "Doküman Listesi")
                        frmExport.ShowDialog()
                    Catch ex As Exception
                        Msg.Hata(ex)
                    End Try
                Case "Önizleme"
                    SeciliDokumanOnIzle()
                Case "Açıklama Satırını Göster/Gizle"
                    GridView1.OptionsView.ShowPreview = Not GridView1.OptionsView.ShowPreview
            End Select
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub


    Private Sub BarButtonItem3_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            KlasorYetkileriniUygula()
            ' The unsaved-change prompt comes before the write check.
            If (_revizyonModu OrElse _yeniDosyaSecildi) AndAlso
                Msg.Sor("Kaydedilmemiş dosya değişikliklerini bırakıp yeni doküman oluşturmak istiyor musunuz?", True) <> DialogResult.OK Then
                Exit Sub
            End If

            If Not _aktifKlasorYetkisi.Yazma Then
                Msg.Mesaj("Bu klasörde yeni kayıt oluşturma yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub


    Private Sub BarButtonItem12_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarButtonItem12.ItemClick
        Try
            SeciliDokumaniSil()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem13_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem13.ItemClick
        Try
            ' Opening requires both read and view permission.
            If Not _aktifKlasorYetkisi.Okuma OrElse Not _aktifKlasorYetkisi.Goruntuleme Then
                Msg.Mesaj("Bu klasörde dosya görüntüleme yetkiniz bulunmuyor.", True)
                Exit Sub
            End If

            If _Node Is Nothing Then
                Msg.Mesaj("Klasör bilgisi bulunamadı.", True)
                Exit Sub
            End If

            Dim dosyaYolu As String = String.Empty
            If TabPane1.SelectedPage Is TabNavigationPage3 Then
                SeciliOncekiSurumuGuncelle()
                ' A value of zero or less means no earlier version is selected.
                If _seciliOncekiSurumDocId <= 0 Then
                    Msg.Mesaj("Lütfen açmak istediğiniz eski sürümü seçiniz.", True)
                    Exit Sub
                End If

                dosyaYolu = DokumanYoluBul(_Node.GetValue(1).ToString().Trim(), _seciliOncekiSurumDocId,
                                          _seciliOncekiSurumDocBagId, If(_seciliOncekiSurumRevNo = "", "0001", _seciliOncekiSurumRevNo),
                                          _seciliOncekiSurumRevTar, _seciliOncekiSurumUzanti)
            Else
                dosyaYolu = SeciliDokumanDosyaYoluGetir()
            End If

            If dosyaYolu = "" OrElse Not File.Exists(dosyaYolu) Then
                Msg.Mesaj("Seçili eski sürüm dosyası bulunamadı.", True)
                Exit Sub
            End If

            ' The desktop's xdg-open opens the file with its associated application.
            Process.Start(New ProcessStartInfo("xdg-open", """" & dosyaYolu & """") With {.UseShellExecute = True})

            ' A view is recorded only after the file was started. None is recorded while a newly
            ' chosen, unsaved file is on the form.
            If TabPane1.SelectedPage Is TabNavigationPage3 Then
                Trace.RecordView(DosyaReferansNoGetir(_seciliOncekiSurumDocId, _seciliOncekiSurumDocBagId), _seciliOncekiSurumRevNo)
            ElseIf Not _yeniDosyaSecildi Then
                Trace.RecordView(CurrentFamily(), txtRevNo.Text)
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
