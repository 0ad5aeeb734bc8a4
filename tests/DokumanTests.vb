Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' Documents (jobs D1–D11, D16–D21), through FrmDocument as the main window opens it.
''' </summary>
Public Class DokumanTests

    Friend Shared Function Ac(menu As FrmAnaMenuTest) As FrmDocument
        Return menu.Ac(Of FrmDocument)(menu.mnuDokumanlar)
    End Function

    ''' <summary>
    ''' A folder made in "Klasör Tanımları", with the given user's read and write rights when a
    ''' user is named.
    ''' </summary>
    Friend Shared Function Klasor(menu As FrmAnaMenuTest, name As String, diyalog As Diyaloglar, Optional user As String = Nothing) As Integer
        Dim form = menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari)
        Dim id = KlasorTests.YeniKlasor(form, form.TreeList1.Nodes(0), name, diyalog)
        If user IsNot Nothing Then
            KlasorTests.Yetki(form, user, True, True)
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
        End If
        form.Close()
        Return id
    End Function

    Friend Shared Function Dugumler(node As TreeListNode) As IEnumerable(Of TreeListNode)
        Return node.Nodes.Cast(Of TreeListNode)().SelectMany(Function(n) {n}.Concat(Dugumler(n)))
    End Function

    Friend Shared Sub KlasorSec(form As FrmDocument, folderId As Integer)
        form.TreeList1.FocusedNode = Dugumler(form.TreeList1.Nodes(0)).First(Function(n) n.Tag Is Nothing OrElse Not TypeOf n.Tag Is DataRow AndAlso n.GetValue(2).ToString() = folderId.ToString())
        form.TreeList1.FocusedNode = Dugumler(form.TreeList1.Nodes(0)).First(Function(n) Not TypeOf n.Tag Is DataRow AndAlso n.GetValue(2).ToString() = folderId.ToString())
        Pompala()
    End Sub

    Friend Shared Function Dosya(name As String, Optional content As String = Nothing) As String
        Dim yol = Path.Combine("/tmp/selvidor-tests/kaynak", name)
        Directory.CreateDirectory(Path.GetDirectoryName(yol))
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
        form.BarButtonItem3.PerformClick()
        diyalog.Dosya(file)
        form.BarButtonItem2.PerformClick()
        Pompala()
        form.txtDocName.Text = name
        diyalog.Tamam()
        form.BarButtonItem1.PerformClick()
        Pompala(300)
        Return CInt(form.txtDocID.Text)
    End Function

    Friend Shared Function Durum(docId As Integer) As Integer
        Return CInt(Komut("SELECT DOCSTATE FROM SIRKET..TDOCVERSION WHERE DOCID=@ID", "@ID", docId).Rows(0)(0))
    End Function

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
            Assert.Equal(docId, CInt(row("DOCBAGID")))
            Dim stored = Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, folder.ToString(), docId & "_0001.pdf")
            Assert.True(File.Exists(stored))
            Dim version = Komut("SELECT * FROM SIRKET..TDOCVERSION WHERE DOCID=@ID", "@ID", docId).Rows(0)
            Assert.Equal(0, CInt(version("DOCSTATE")))
            Assert.Equal(DokumanIzlenebilirlik.HashFile(stored), version("FILEHASH"))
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
            form.BarButtonItem3.PerformClick()
            form.txtDocName.Text = "Dosyasız"
            form.BarButtonItem1.PerformClick()
            Pompala()
            diyalog.Dosya(Dosya("adsiz.pdf"))
            form.BarButtonItem2.PerformClick()
            Pompala()
            form.txtDocName.Text = ""
            form.BarButtonItem1.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Doküman Bulunamadı"))
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Doküman Adı"))
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TDOCUMENT WHERE DOCFOLID=@ID", "@ID", folder).Rows(0)(0))
            menu.Close()
        End Using
    End Sub
End Class
