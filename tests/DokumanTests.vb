Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' Documents (jobs D1–D11, D16–D21), through FrmDocument as the main window opens it.
''' </summary>
Public Class DokumanTests

    ''' <summary>
    ''' Opens the documents window through its menu item on the given main window, the way a user
    ''' does; every test below reaches FrmDocument through this path.
    ''' </summary>
    Friend Shared Function Ac(menu As FrmAnaMenuTest) As FrmDocument
        Return menu.Ac(Of FrmDocument)(menu.mnuDokumanlar)
    End Function

    ''' <summary>
    ''' A folder made in "Klasör Tanımları", with all the rights of the user that is named.
    ''' </summary>
    Friend Shared Function Klasor(menu As FrmAnaMenuTest, name As String, diyalog As Diyaloglar, Optional user As String = Nothing) As Integer
        Dim form = menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari)
        ' The new folder is always made under the first root node of the folder tree, so each
        ' folder created here is a direct child of that root, which the read-rights test relies on
        ' when it finds the folder by name among the root's children.
        Dim id = KlasorTests.YeniKlasor(form, form.TreeList1.Nodes(0), name, diyalog)
        ' Rights are written only when a user is named; with Nothing the folder keeps whatever the
        ' folder form gives it without an explicit rights entry.
        If user IsNot Nothing Then
            ' Three True flags grant every right, matching the summary; they reach the database
            ' only through the save that follows.
            KlasorTests.Yetki(form, user, True, True, True)
            ' The two Tamam answers are set up before the save click, the same pattern used before
            ' each folder save in these tests.
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
        End If
        ' The folder form is closed on both paths, with or without rights, before the id is handed
        ' back.
        form.Close()
        Return id
    End Function

    ''' <summary>
    ''' Pre-order, depth-first walk: each child is yielded before its own descendants, so a root
    ''' with children A (holding A1) and B yields A, A1, B. The starting node itself is not
    ''' included, and folder nodes and document nodes (Tag is a DataRow) both come out.
    ''' </summary>
    Friend Shared Function Dugumler(node As TreeListNode) As IEnumerable(Of TreeListNode)
        Return node.Nodes.Cast(Of TreeListNode)().SelectMany(Function(n) {n}.Concat(Dugumler(n)))
    End Function

    Friend Shared Sub KlasorSec(form As FrmDocument, folderId As Integer)
        ' Folder nodes are told apart from document nodes by a Tag that is not a DataRow, and
        ' matched by column 2 holding the folder id as text. First throws when the folder is
        ' absent from the explorer, so the test fails at this point rather than later.
        form.TreeList1.FocusedNode = Dugumler(form.TreeList1.Nodes(0)).First(Function(n) Not TypeOf n.Tag Is DataRow AndAlso n.GetValue(2).ToString() = folderId.ToString())
        Pompala()
    End Sub

    Friend Shared Function Dosya(name As String, Optional content As String = Nothing) As String
        ' Every source file lives under one fixed scratch folder; the directory is created first
        ' so a name that includes a subfolder still works, and an existing file of the same name
        ' is overwritten.
        Dim yol = Path.Combine("/tmp/selvidor-tests/kaynak", name)
        Directory.CreateDirectory(Path.GetDirectoryName(yol))
        ' With no content the minimal one-page PDF below is written, so callers get a viewable PDF
        ' unless they pass text, as the CSV in the explorer test does.
        File.WriteAllText(yol, If(content, Pdf))
        Return yol
    End Function

    ''' <summary>
    ''' A one-page PDF (pdftoppm rebuilds the missing cross-reference table).
    ''' </summary>
    Friend Const Pdf As String = "%PDF-1.4" & vbLf & "1 0 obj<</Type/Catalog/Pages 2 0 R>>endobj" & vbLf & "2 0 obj<</Type/Pages/Kids[3 0 R]/Count 1>>endobj" & vbLf & "3 0 obj<</Type/Page/Parent 2 0 R/MediaBox[0 0 200 200]>>endobj" & vbLf & "trailer<</Root 1 0 R>>" & vbLf & "%%EOF"

    ''' <summary>
    ''' "Yeni" → "Dosya Yükle" (the file picked in the dialog) → name → "Kaydet"; returns the DOCID.
    ''' </summary>
    Friend Shared Function YeniDokuman(form As FrmDocument, file As String, name As String, diyalog As Diyaloglar) As Integer
        ' Order matters: Yeni comes first, the picked file is handed to diyalog before the upload
        ' click, and the name is typed only after the upload.
        form.BarButtonItem3.PerformClick()
        diyalog.Dosya(file)
        form.BarButtonItem2.PerformClick()
        Pompala()
        form.txtDocName.Text = name
        ' One Tamam answer is set up ahead of the save click.
        diyalog.Tamam()
        form.BarButtonItem1.PerformClick()
        ' The save gets a longer Pompala than the other steps. The new DOCID is then read back
        ' from txtDocID, so the form must show the saved record by now, otherwise CInt fails on
        ' the text.
        Pompala(300)
        Return CInt(form.txtDocID.Text)
    End Function

    ''' <summary>
    ''' Reads DOCSTATE of the version whose DOCID matches. The assertions below use 0 for a new
    ''' draft, 1 after sending for approval and 2 after approval; Rows(0) throws when no version row
    ''' exists.
    ''' </summary>
    Friend Shared Function Durum(docId As Integer) As Integer
        Return CInt(Komut("SELECT DOCSTATE FROM SIRKET..TDOCVERSION WHERE DOCID=@ID", "@ID", docId).Rows(0)(0))
    End Function

    ''' <summary>
    ''' One string per activity of module 1, ordered by activity id: the type and code are joined,
    ''' so type 4 with code DOC_VIEW gives "4DOC_VIEW", while a row whose code is empty or NULL
    ''' gives only the type, such as "1", because DBNull.ToString returns an empty string. The
    ''' family is matched against DOCAKTREFNO, and tests pass the first DOCID.
    ''' </summary>
    Friend Shared Function Aktiviteler(family As Integer) As List(Of String)
        Return Komut("SELECT DOCAKTTIPI,DOCAKTKOD FROM SIRKET..TDOCAKT WHERE DOCAKTMODUL=1 AND DOCAKTREFNO=@ID ORDER BY DOCKAKTID", "@ID", family).AsEnumerable().Select(Function(r) r("DOCAKTTIPI").ToString() & r("DOCAKTKOD").ToString()).ToList()
    End Function

    <Fact>
    Public Sub YeniDokumanKayitDosyaVeSurumOlusturur()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim folder = Klasor(menu, "D3 Klasör", diyalog)
            Dim form = Ac(menu)
            KlasorSec(form, folder)
            Dim docId = YeniDokuman(form, Dosya("talimat.pdf"), "D3 Talimat", diyalog)
            Dim row = Komut("SELECT * FROM SIRKET..TDOCUMENT WHERE DOCID=@ID", "@ID", docId).Rows(0)
            Assert.Equal("D3 Talimat", row("DOCCAPTION"))
            Assert.Equal(folder, CInt(row("DOCFOLID")))
            ' For a first document, DOCBAGID equals its own DOCID.
            Assert.Equal(docId, CInt(row("DOCBAGID")))
            ' The stored copy is named <DOCID>_<four-digit revision>.pdf in a folder named after
            ' the folder id under the root; for example, document 12 in folder 5 is stored as
            ' 5/12_0001.pdf.
            Dim stored = Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, folder.ToString(), docId & "_0001.pdf")
            Assert.True(File.Exists(stored))
            Dim version = Komut("SELECT * FROM SIRKET..TDOCVERSION WHERE DOCID=@ID", "@ID", docId).Rows(0)
            Assert.Equal(0, CInt(version("DOCSTATE")))
            ' The version row keeps the hash of the stored copy, recomputed here with the same
            ' DokumanIzlenebilirlik.HashFile.
            Assert.Equal(DokumanIzlenebilirlik.HashFile(stored), version("FILEHASH"))
            ' Creating a document leaves exactly one activity, of type 1 with no code.
            Assert.Equal({"1"}, Aktiviteler(docId))
            Assert.Equal(1, form.GridView1.DataRowCount)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DosyasizVeAdsizKayitUyarir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim folder = Klasor(menu, "D3 Uyarı", diyalog)
            Dim form = Ac(menu)
            KlasorSec(form, folder)
            ' First attempt: a name but no file uploaded after Yeni, which must raise the "Doküman
            ' Bulunamadı" message.
            form.BarButtonItem3.PerformClick()
            form.txtDocName.Text = "Dosyasız"
            form.BarButtonItem1.PerformClick()
            Pompala()
            ' Second attempt: a file but an empty name, which must raise the "Doküman Adı"
            ' message. No Tamam is set up, since neither save is expected to go through.
            diyalog.Dosya(Dosya("adsiz.pdf"))
            form.BarButtonItem2.PerformClick()
            Pompala()
            form.txtDocName.Text = ""
            form.BarButtonItem1.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Doküman Bulunamadı"))
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Doküman Adı"))
            ' Neither refused save may leave a document row in the folder.
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TDOCUMENT WHERE DOCFOLID=@ID", "@ID", folder).Rows(0)(0))
            menu.Close()
        End Using
    End Sub
    ''' <summary>
    ''' A folder with one new document in it (all rights to the user named), the form showing it.
    ''' </summary>
    Friend Shared Function Hazir(menu As FrmAnaMenuTest, name As String, diyalog As Diyaloglar, ByRef form As FrmDocument, Optional user As String = "ADMIN") As Integer
        ' The folder gets all rights for the given user unless Nothing is passed; the default
        ' ADMIN is the user the start signs in. The form comes back through ByRef so the caller
        ' keeps the window that shows the new document.
        Dim folder = Klasor(menu, name, diyalog, user)
        form = Ac(menu)
        KlasorSec(form, folder)
        ' Every prepared document uses the same source file name, so that file is rewritten on
        ' each call.
        Return YeniDokuman(form, Dosya("belge.pdf"), name, diyalog)
    End Function

    ''' <summary>
    ''' "Onaya Gönder" then "Onayla ve Yürürlüğe Al", their messages answered.
    ''' </summary>
    Friend Shared Sub Yayinla(form As FrmDocument, diyalog As Diyaloglar)
        ' Both answers are set up at once, before the two clicks. Send (BarButtonItem5) must come
        ' before approve (BarButtonItem4), since only a draft can be sent, as the approval test
        ' shows.
        diyalog.Tamam().Tamam()
        form.BarButtonItem5.PerformClick()
        Pompala()
        form.BarButtonItem4.PerformClick()
        Pompala()
    End Sub

    Friend Shared Sub BaslikDugmesi(form As FrmDocument, caption As String)
        ' Finds a button by its caption among every tool strip placed directly in the
        ' file-explorer panel; First throws when no item has that caption, so a renamed button
        ' fails the test here.
        form.DockPanelDosyaGezgini.Controls.OfType(Of ToolStrip)().SelectMany(Function(t) t.Items.Cast(Of ToolStripItem)()).First(Function(i) i.Text = caption).PerformClick()
        Pompala()
    End Sub

    <Fact>
    Public Sub KlasorSecimiOzelKodBasliklariniVeYetkiyeGoreDugmeleriGosterir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim klasorler = menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari)
            ' The folder is built by hand instead of through Klasor so the second custom-code
            ' caption can be typed before the save.
            Dim folder = KlasorTests.YeniKlasor(klasorler, klasorler.TreeList1.Nodes(0), "D2 Başlık", diyalog)
            klasorler.txtOA2.Text = "Müşteri"
            diyalog.Tamam().Tamam()
            klasorler.btnKaydet.PerformClick()
            Pompala()
            klasorler.Close()
            Dim form = Ac(menu)
            KlasorSec(form, folder)
            ' Only the second caption was set; the first label shows the text "Özel Kod 1", which
            ' the test never typed.
            Assert.Equal("Özel Kod 1", form.lblOA1.Text)
            Assert.Equal("Müşteri", form.lblOA2.Text)
            ' lblFolderID carries the selected folder id as text, which later tests use to build
            ' stored-file paths.
            Assert.Equal(folder.ToString(), form.lblFolderID.Caption)
            ' Without rows up the chain every right is given, approval rights excepted.
            Assert.True(form.BarButtonItem3.Enabled)
            Assert.False(form.BarButtonItem5.Enabled)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub TaslakDuzenlenirVeDosyasiDegisir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D4 Taslak", diyalog, form)
            form.txtDocName.Text = "D4 Yeni Ad"
            ' The new content is the first PDF plus a trailing marker line, so the stored file can
            ' be told apart from the original upload.
            diyalog.Dosya(Dosya("yeni.pdf", Pdf & vbLf & "%ikinci"))
            form.BarButtonItem2.PerformClick()
            Pompala()
            diyalog.Tamam()
            form.BarButtonItem1.PerformClick()
            Pompala(300)
            Assert.Equal("D4 Yeni Ad", Komut("SELECT DOCCAPTION FROM SIRKET..TDOCUMENT WHERE DOCID=@ID", "@ID", docId).Rows(0)(0))
            ' The draft keeps revision 0001: the replacement is found under the same stored name
            ' instead of as a second revision.
            Dim stored = Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, form.lblFolderID.Caption, docId & "_0001.pdf")
            Assert.EndsWith("%ikinci", File.ReadAllText(stored))
            Assert.Equal(DokumanIzlenebilirlik.HashFile(stored), Komut("SELECT FILEHASH FROM SIRKET..TDOCVERSION WHERE DOCID=@ID", "@ID", docId).Rows(0)(0))
            ' The edit adds a type-2 activity after the creation's type 1.
            Assert.Equal({"1", "2"}, Aktiviteler(docId))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OnayAkisiTaslaktanYururlugeGecer()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D5 Onay", diyalog, form)
            ' A fresh draft in a folder with full rights can be sent.
            Assert.True(form.BarButtonItem5.Enabled)
            diyalog.Tamam()
            form.BarButtonItem5.PerformClick()
            Pompala()
            Assert.Equal(1, Durum(docId))
            ' Only a draft can be sent.
            Assert.False(form.BarButtonItem5.Enabled)
            ' With the button disabled, a click does nothing, so the handler is called directly
            ' through Cagir to reach the guard inside it.
            Cagir(form, "BarButtonItem5_ItemClick", form.BarButtonItem5, Nothing)
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Sadece taslak"))
            diyalog.Tamam()
            form.BarButtonItem4.PerformClick()
            Pompala()
            Assert.Equal(2, Durum(docId))
            ' Sending and approving together add types 5, 6 and 7 after the creation's 1.
            Assert.Equal({"1", "5", "6", "7"}, Aktiviteler(docId))
            ' Approval sets the next review 365 days ahead of today, compared by date only.
            Assert.Equal(Date.Today.AddDays(365), CDate(Komut("SELECT NEXTREVIEW FROM SIRKET..TDOCINFO WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0)).Date)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub RevizyonNotIsterVeAyniAileyeYeniSurumEkler()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D7 Revizyon", diyalog, form)
            Yayinla(form, diyalog)
            ' The same button cancels a pending revision.
            diyalog.Dosya(Dosya("rev.pdf")).Tamam()
            ' With a file and one Tamam ready, the first click starts a revision and the caption
            ' changes to the cancel text; the next click cancels it and the caption returns.
            form.BarButtonRevizyonaAl.PerformClick()
            Pompala()
            Assert.Equal("Revizyonu İptal Et", form.BarButtonRevizyonaAl.Caption)
            form.BarButtonRevizyonaAl.PerformClick()
            Pompala()
            Assert.Equal("Revizyona Al", form.BarButtonRevizyonaAl.Caption)
            ' The third click starts the revision again and keeps it; the revision number moves
            ' from 0001 to 0002.
            diyalog.Dosya(Dosya("rev.pdf"))
            form.BarButtonRevizyonaAl.PerformClick()
            Pompala()
            Assert.Equal("0002", form.txtRevNo.Text)
            ' Saving without a revision note is refused with a message, and no Tamam was set up
            ' for that save.
            form.BarButtonItem1.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("revizyon notu"))
            form.txtRevizyonNotu.Text = "Madde 4 güncellendi"
            diyalog.Tamam()
            form.BarButtonItem1.PerformClick()
            Pompala(300)
            ' Both versions share a FAMILYID equal to the first DOCID. The new one starts as a
            ' draft (state 0) and is stored as <first DOCID>_0002.pdf beside the first copy.
            Dim versions = Komut("SELECT DOCID,REVNO,DOCSTATE FROM SIRKET..TDOCVERSION WHERE FAMILYID=@ID ORDER BY REVNO", "@ID", docId)
            Assert.Equal({"0001", "0002"}, versions.AsEnumerable().Select(Function(r) r("REVNO").ToString()).ToArray())
            Assert.Equal(0, CInt(versions.Rows(1)("DOCSTATE")))
            Assert.True(File.Exists(Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, form.lblFolderID.Caption, docId & "_0002.pdf")))
            ' The revision adds a type-3 activity to the family.
            Assert.Contains("3", Aktiviteler(docId))
            ' D10: the previous-versions tab lists the family, and an old version opens.
            form.TabPane1.SelectedPage = form.TabNavigationPage3
            Pompala()
            Assert.Equal(2, form.GridView3.DataRowCount)
            ' The view recorded for revision 0001 shows that focusing row handle 1 and opening
            ' picked the old version.
            form.GridView3.FocusedRowHandle = 1
            form.BarButtonItem13.PerformClick()
            Pompala()
            Assert.Equal(1, Komut("SELECT COUNT(*) FROM SIRKET..TDOCAKT WHERE DOCAKTREFNO=@ID AND DOCAKTKOD='DOC_VIEW' AND DOCAKTREVNO='0001'", "@ID", docId).Rows(0)(0))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AcmaVeOnizlemeGoruntulemeKaydeder()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D8 Aç", diyalog, form)
            ' Opening from the bar and from the explorer's "Aç" button each log a 4DOC_VIEW, and
            ' creation logs none, hence the count of 2.
            form.BarButtonItem13.PerformClick()
            Pompala()
            BaslikDugmesi(form, "Aç")
            Assert.Equal(2, Aktiviteler(docId).Where(Function(a) a = "4DOC_VIEW").Count())
            ' The desktop's association got the stored file (tests/run.sh sets it up).
            Assert.EndsWith(docId & "_0001.pdf", Acilan())
            ' D9: the preview shows the PDF's page as a picture, and records a view.
            BaslikDugmesi(form, "Önizleme")
            Pompala(500)
            ' Single requires exactly one preview window among the main window's MDI children.
            Dim onizleme = menu.MdiChildren.OfType(Of FrmDocumentPreview)().Single()
            ' The PDF page control sits directly in DocumentViewer; its picture is looked for
            ' among the PictureBoxes of the control's first child.
            Dim sayfa = onizleme.DocumentViewer.Controls.OfType(Of userTfonPreviewPdf)().Single()
            Assert.NotNull(sayfa.Controls(0).Controls.OfType(Of PictureBox)().First().Image)
            ' The preview adds a third 4DOC_VIEW after the two opens.
            Assert.Equal(3, Aktiviteler(docId).Where(Function(a) a = "4DOC_VIEW").Count())
            ' Showing a file again disposes the earlier viewer.
            onizleme.DocumentViewer.MyShow(onizleme.DocumentPath)
            Assert.True(sayfa.IsDisposed)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub NotAktivitelerSekmesindeListelenir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D11 Not", diyalog, form)
            ' The callback gets the form the note button opens: an empty note is refused, a filled
            ' one is saved, and a third click on the saved note is refused, which the two messages
            ' checked below confirm.
            diyalog.Cevap(Sub(f)
                              Dim aktivite = DirectCast(f, FrmAktivite)
                              aktivite.txtAciklama.Text = ""
                              aktivite.BarButtonItem1.PerformClick()
                              aktivite.txtAciklama.Text = "Eğitim verildi"
                              aktivite.BarButtonItem1.PerformClick()
                              ' A saved note can't be changed.
                              aktivite.BarButtonItem1.PerformClick()
                              aktivite.Close()
                          End Sub)
            ' The note button is on the activities tab, so that tab is selected first.
            form.TabPane1.SelectedPage = form.TabNavigationPage5
            form.SimpleButton2.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("aktivite notu"))
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Geçmiş aktiviteler değiştirilemez"))
            Dim liste = DirectCast(form.GridControl2.DataSource, DataTable)
            ' The bound list names each action; the saved note appears as "Not Eklendi" with its
            ' text, next to the creation's "Oluşturuldu".
            Assert.Contains(liste.AsEnumerable(), Function(r) r("ACTIONNAME").ToString() = "Not Eklendi" AndAlso r("DOCAKTACIKLAMA").ToString() = "Eğitim verildi")
            Assert.Contains(liste.AsEnumerable(), Function(r) r("ACTIONNAME").ToString() = "Oluşturuldu")
            ' A note opened under a code is listed under that code.
            Using kodlu As New FrmAktivite(ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs, docId, "EGITIM")
                kodlu.Yeni()
                kodlu.txtAciklama.Text = "Kodlu not"
                kodlu.BarButtonItem1.PerformClick()
                Assert.Contains(DirectCast(kodlu.GridControl2.DataSource, DataTable).AsEnumerable(), Function(r) r("DOCAKTACIKLAMA").ToString() = "Kodlu not")
            End Using
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AramaVeTurSuzgeciGezginiDaraltir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            ' One PDF and one CSV in the same folder; the CSV holds the plain text "a;b".
            Dim pdf = Hazir(menu, "D1 Gezgin", diyalog, form)
            Dim csv = YeniDokuman(form, Dosya("liste.csv", "a;b"), "D1 Liste", diyalog)
            ' Evaluated on each call, so it returns the DOCIDs of the document nodes currently in
            ' the explorer after each filter change.
            Dim belgeler = Function() Dugumler(form.TreeList1.Nodes(0)).Where(Function(n) TypeOf n.Tag Is DataRow).Select(Function(n) CInt(DirectCast(n.Tag, DataRow)("DOCID"))).ToList()
            ' The search text "liste" must leave only the CSV, and the result label counts one
            ' document.
            form.txtExplorerSearch.Text = "liste"
            form.btnExplorerSearch.PerformClick()
            Pompala()
            Assert.Equal({csv}, belgeler())
            Assert.StartsWith("1 doküman", form.lblExplorerResults.Text)
            ' The focus stays on the folder after the rebuild.
            Assert.Equal(form.lblFolderID.Caption, form.TreeList1.FocusedNode.GetValue(2).ToString())
            form.txtExplorerSearch.Text = ""
            ' The search text is cleared first so only the type filter applies: index 1 keeps the
            ' PDF and drops the CSV, and index 2 keeps only the CSV.
            form.cboExplorerType.SelectedIndex = 1
            Pompala()
            Assert.Contains(pdf, belgeler())
            Assert.DoesNotContain(csv, belgeler())
            form.cboExplorerType.SelectedIndex = 2
            Pompala()
            Assert.Equal({csv}, belgeler())
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub GorunumMenusuHerGorunumunDokumanlariniListeler()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D16 Görünüm", diyalog, form)
            Yayinla(form, diyalog)
            ' Reads REVNO from whichever table the list is bound to at the moment of the call, so
            ' each view click is seen.
            Dim liste = Function() DirectCast(form.GridControl1.DataSource, DataTable).AsEnumerable().Select(Function(r) r("REVNO").ToString()).ToArray()
            ' After Yayinla the document appears under Published and Working but not under Review
            ' or Archived.
            form.BarViewPublished.PerformClick()
            Assert.Equal({"0001"}, liste())
            form.BarViewReview.PerformClick()
            Assert.Empty(liste())
            form.BarViewArchived.PerformClick()
            Assert.Empty(liste())
            form.BarViewWorking.PerformClick()
            ' Choosing a view also changes the submenu caption to that view's name.
            Assert.Equal("Çalışma Sürümleri", form.BarSubItemDocumentView.Caption)
            Assert.Equal({"0001"}, liste())
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub ArsivleVeArsivdenGeriAl()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D17 Arşiv", diyalog, form)
            ' Archiving asks for a reason, answered by Yaz before the click.
            diyalog.Yaz("Kullanım dışı")
            form.BarButtonItem12.PerformClick()
            Pompala()
            Assert.True(CBool(Komut("SELECT ARCHIVED FROM SIRKET..TDOCINFO WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0)))
            form.BarViewArchived.PerformClick()
            Pompala()
            ' In the archived view the document is loaded into the form, which enables Restore.
            Assert.Equal(docId, CInt(form.txtDocID.Text))
            Assert.True(form.BarButtonRestoreDocument.Enabled)
            diyalog.Yaz("Yeniden kullanılıyor")
            form.BarButtonRestoreDocument.PerformClick()
            Pompala()
            Assert.False(CBool(Komut("SELECT ARCHIVED FROM SIRKET..TDOCINFO WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0)))
            ' The Delete key in the list archives as well.
            diyalog.Yaz("Tuşla")
            ' The key handler is called directly with Delete to drive the keyboard path on the
            ' restored document.
            Cagir(form, "GridView1_KeyDown", form.GridView1, New KeyEventArgs(Keys.Delete))
            Pompala()
            Assert.True(CBool(Komut("SELECT ARCHIVED FROM SIRKET..TDOCINFO WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0)))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub KaliciSilmeAileyiKaldirirIzKalir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D18 Sil", diyalog, form)
            Dim stored = Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, form.lblFolderID.Caption, docId & "_0001.pdf")
            ' A reason of 181 characters, one above the 180 limit the message names; the refused
            ' delete leaves the stored file in place.
            diyalog.Yaz(New String("x"c, 181))
            form.BarButtonPermanentDelete.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("en fazla 180"))
            Assert.True(File.Exists(stored))
            ' A valid reason plus two confirmations lets the delete run.
            diyalog.Yaz("Mükerrer kayıt").Tamam().Tamam()
            form.BarButtonPermanentDelete.PerformClick()
            Pompala()
            Assert.False(File.Exists(stored))
            ' The document row and every version of the family are gone, yet the activity log
            ' keeps a 9DOC_DELETE entry under the family id.
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TDOCUMENT WHERE DOCID=@ID", "@ID", docId).Rows(0)(0))
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TDOCVERSION WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0))
            Assert.Contains("9DOC_DELETE", Aktiviteler(docId))
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DisaVerVeAciklamaSatiri()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = Hazir(menu, "D19 Dışa", diyalog, form)
            Dim hedef = "/tmp/selvidor-tests/liste.csv"
            ' The export target is handed over through Yaz, and the exported text must contain the
            ' document name.
            diyalog.Yaz(hedef)
            BaslikDugmesi(form, "Dışa Ver")
            Assert.Contains("D19 Dışa", File.ReadAllText(hedef))
            ' D20: the description line is toggled.
            Dim once = form.GridView1.OptionsView.ShowPreview
            BaslikDugmesi(form, "Açıklama Satırını Göster/Gizle")
            Assert.NotEqual(once, form.GridView1.OptionsView.ShowPreview)
            menu.Close()
        End Using
    End Sub

    <Fact>
    Public Sub OkumaYetkisiOlmayanKlasorunDokumanlariniGormez()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            ' Passing Nothing means Klasor grants no rights, so the only rights written are the
            ' ones given to the second user below.
            Dim docId = Hazir(menu, "D21 Gizli", diyalog, form, Nothing)
            form.Close()
            ' The folder's rights go to another user only.
            Komut("INSERT INTO SELVIMASTER..TKULDETAY(KULKOD,KULADI,KULFLAG) VALUES('AYSE','Ayşe',1)")
            ObredexCommon.Islemler.DtKullanicilarAktif.Rows.Add("AYSE", "Ayşe")
            Dim klasorler = menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari)
            ' Klasor put the folder directly under the root, so it is found among the root's
            ' children by the name in column 0.
            klasorler.TreeList1.FocusedNode = klasorler.TreeList1.Nodes(0).Nodes.Cast(Of TreeListNode)().First(Function(n) n.GetValue(0).ToString() = "D21 Gizli")
            Pompala()
            ' Only two rights flags are passed here, where Klasor passes three.
            KlasorTests.Yetki(klasorler, "AYSE", True, True)
            diyalog.Tamam().Tamam()
            klasorler.btnKaydet.PerformClick()
            Pompala()
            form = Ac(menu)
            ' The reopened explorer must not hold the document, and neither may the version list
            ' DokumanIzlenebilirlik returns for the arguments 0 and True.
            Assert.DoesNotContain(Dugumler(form.TreeList1.Nodes(0)), Function(n) TypeOf n.Tag Is DataRow AndAlso CInt(DirectCast(n.Tag, DataRow)("DOCID")) = docId)
            Assert.DoesNotContain(New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString).Versions(0, True).AsEnumerable(), Function(r) CInt(r("DOCID")) = docId)
            menu.Close()
        End Using
    End Sub
End Class
