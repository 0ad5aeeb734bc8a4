''' <summary>
''' The traceability tabs of FrmDocument (jobs D12–D15).
''' </summary>
Public Class IzlenebilirlikTests

    ''' <summary>
    ''' Reads the family's TDOCINFO row afresh on each call, so every assertion sees what the last
    ''' click stored; Rows(0) throws when the family has no identity row, which fails the test at
    ''' that point.
    ''' </summary>
    Private Shared Function Bilgi(family As Integer) As DataRow
        Return Komut("SELECT * FROM SIRKET..TDOCINFO WHERE FAMILYID=@ID", "@ID", family).Rows(0)
    End Function

    ''' <summary>
    ''' Saves the identity from the form, then shows that an empty code and a code held by another
    ''' family are both refused, and that the library itself refuses review days of 0 or 3651 and a
    ''' code in the new-family pattern.
    ''' </summary>
    <Fact>
    Public Sub KimlikKaydedilirVeHataliKimlikReddedilir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = DokumanTests.Hazir(menu, "D12 Kimlik", diyalog, form)
            ' A second document is created so that some other family already owns a code the
            ' duplicate check can hit.
            Dim other = DokumanTests.YeniDokuman(form, DokumanTests.Dosya("diger.pdf"), "D12 Diğer", diyalog)
            ' The family under test is whichever document the grid shows first, read back from
            ' txtDocID, so it need not be docId.
            form.GridView1.FocusedRowHandle = 0
            Pompala()
            Dim family = CInt(form.txtDocID.Text)
            form.TabPane1.SelectedPage = form.TabDocumentIdentity
            form.txtDocumentCode.Text = "PR-012"
            form.txtDocumentType.Text = "Prosedür"
            form.spinReviewDays.EditValue = 180
            form.btnSaveIdentity.PerformClick()
            Pompala()
            Assert.Equal("PR-012", Bilgi(family)("DOCCODE"))
            Assert.Equal(180, CInt(Bilgi(family)("REVIEWDAYS")))
            ' Empty code and a code another family uses are refused, nothing changes.
            form.txtDocumentCode.Text = ""
            form.btnSaveIdentity.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Doküman kodu zorunludur"))
            ' Picks the other family's stored code: if the focused family is docId the code comes
            ' from other, and otherwise from docId.
            form.txtDocumentCode.Text = Bilgi(If(family = docId, other, docId))("DOCCODE").ToString()
            form.btnSaveIdentity.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Dokuman kodu zaten kullaniliyor"))
            ' Both refusals left the earlier code in place.
            Assert.Equal("PR-012", Bilgi(family)("DOCCODE"))
            ' Calling the library directly skips the form's own checks, so these throws come from
            ' SaveInfo itself.
            Dim trace = New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            ' 3651 and 0 are both rejected with ArgumentException while 180, 90 and 30 are
            ' accepted elsewhere; the unchanged REVIEWDAYS further down shows nothing was written.
            Assert.Throws(Of ArgumentException)(Sub() trace.SaveInfo(family, "0001", "PR-012", "", "", "", 3651))
            Assert.Throws(Of ArgumentException)(Sub() trace.SaveInfo(family, "0001", "PR-012", "", "", "", 0))
            ' A code in the form new families are given ('DOC-' and an id) would block that family.
            Assert.Throws(Of SqlException)(Sub() trace.SaveInfo(family, "0001", "doc-" & (family + 1000), "", "", "", 180))
            Assert.Equal(180, CInt(Bilgi(family)("REVIEWDAYS")))
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A link from the newer document to the older one is added, opened, removed and added again,
    ''' and afterwards exactly one active row remains.
    ''' </summary>
    <Fact>
    Public Sub BaglantiEklenirKaldirilirYenidenEtkinlesir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim target = DokumanTests.Hazir(menu, "D13 Hedef", diyalog, form)
            ' The form now stands on the source document, which is why the link row checked at the
            ' end has SOURCEID=source and TARGETID=target.
            Dim source = DokumanTests.YeniDokuman(form, DokumanTests.Dosya("kaynak.pdf"), "D13 Kaynak", diyalog)
            form.TabPane1.SelectedPage = form.TabNavigationPage2
            Pompala()
            ' A function rather than a variable, because the form replaces the grid's DataTable
            ' each time it reloads the links.
            Dim links = Function() DirectCast(form.GridLinkedDocuments.DataSource, DataTable)
            ' The link targets are the other readable documents, shown by code and name.
            Assert.Contains(DirectCast(form.lookLinkDocument.Properties.DataSource, DataTable).AsEnumerable(), Function(r) CInt(r("FAMILYID")) = target AndAlso r("DISPLAY").ToString().EndsWith("D13 Hedef"))
            form.lookLinkDocument.EditValue = target
            ' Queues the text the add button's input box receives as the relation.
            diyalog.Yaz("Referans")
            form.btnLinkAdd.PerformClick()
            Pompala()
            ' Single also fails if the add produced more than one row.
            Assert.Equal("D13 Hedef", links().Rows.Cast(Of DataRow)().Single()("DOCNAME"))
            ' The linked document's file opens.
            form.ViewLinkedDocuments.FocusedRowHandle = 0
            form.btnLinkOpen.PerformClick()
            Pompala()
            ' The stored file is named by family id and version, e.g. family 42 gives 42_0001.pdf.
            Assert.EndsWith(target & "_0001.pdf", Acilan())
            ' OK for the confirmation that the remove shows.
            diyalog.Tamam()
            form.btnLinkRemove.PerformClick()
            Pompala()
            Assert.Equal(0, links().Rows.Count)
            form.lookLinkDocument.EditValue = target
            diyalog.Yaz("Yeniden")
            form.btnLinkAdd.PerformClick()
            Pompala()
            ' Re-adding the removed target yields one row carrying the new relation, not the old
            ' one.
            Assert.Equal("Yeniden", links().Rows.Cast(Of DataRow)().Single()("RELATION"))
            ' An existing link shows when the page is opened again.
            form.TabPane1.SelectedPage = form.TabNavigationPage1
            ' Clearing the DataSource while another page is shown forces the page to reload from
            ' the database when it is selected again.
            form.GridLinkedDocuments.DataSource = Nothing
            form.TabPane1.SelectedPage = form.TabNavigationPage2
            Pompala()
            Assert.Equal(1, links().Rows.Count)
            ' Exactly one ACTIVE=1 row for the pair, so the second add did not leave two active
            ' links.
            Assert.Equal(1, Komut("SELECT COUNT(*) FROM SIRKET..TDOCRELATION WHERE SOURCEID=@S AND TARGETID=@T AND ACTIVE=1", "@S", source, "@T", target).Rows(0)(0))
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Distribution is refused before a version is published, then a published version is assigned,
    ''' marked read, and refused a second read.
    ''' </summary>
    <Fact>
    Public Sub DagitimYururluktekiSurumeYapilirOkunduBirKez()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = DokumanTests.Hazir(menu, "D14 Dağıtım", diyalog, form)
            form.TabPane1.SelectedPage = form.TabDocumentDistribution
            Pompala()
            ' Before publishing, the assign button is disabled.
            Assert.False(form.btnAssignDistribution.Enabled)
            Dim trace = New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            ' The library refuses too: the database raises error number 50001, asserted below.
            Dim ex = Assert.Throws(Of SqlException)(Sub() trace.Distribute(docId, "0001", docId, "ADMIN"))
            Assert.Equal(50001, ex.Number)
            DokumanTests.Yayinla(form, diyalog)
            ' The page is selected again after publishing so that its controls are reloaded.
            form.TabPane1.SelectedPage = form.TabDocumentDistribution
            form.lookDistributionUser.EditValue = "ADMIN"
            form.btnAssignDistribution.PerformClick()
            Pompala()
            Dim liste = Function() DirectCast(form.GridDistribution.DataSource, DataTable).Rows(0)
            Assert.Equal("Okuma bekliyor", liste()("READSTATUS"))
            form.btnMarkRead.PerformClick()
            Pompala()
            Assert.Equal("Okundu", liste()("READSTATUS"))
            ' A second mark finds no pending assignment and only shows a message.
            form.btnMarkRead.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("bekleyen okuma atamasi yok"))
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A review recorded today moves NEXTREVIEW to today plus REVIEWDAYS, and a later identity save
    ''' keeps that date.
    ''' </summary>
    <Fact>
    Public Sub GozdenGecirmeSonrakiTarihiIleriAlir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = DokumanTests.Hazir(menu, "D15 Gözden", diyalog, form)
            form.TabPane1.SelectedPage = form.TabDocumentReview
            Pompala()
            ' Reviews are not allowed before publishing.
            Assert.False(form.btnReviewRecord.Enabled)
            DokumanTests.Yayinla(form, diyalog)
            ' Thirty days set directly so the expected date is easy to compute: a review on 1
            ' March gives 31 March.
            Komut("UPDATE SIRKET..TDOCINFO SET REVIEWDAYS=30 WHERE FAMILYID=@ID", "@ID", docId)
            form.TabPane1.SelectedPage = form.TabDocumentReview
            Pompala()
            form.memoReviewOutcome.Text = "Uygun bulundu"
            form.btnReviewRecord.PerformClick()
            Pompala()
            Dim row = Bilgi(docId)
            Assert.Equal(Date.Today, CDate(row("LASTREVIEW")).Date)
            Assert.Equal("ADMIN", row("REVIEWER"))
            Assert.Equal(Date.Today.AddDays(30), CDate(row("NEXTREVIEW")).Date)
            ' The form shows the same date in dd.MM.yyyy form.
            Assert.Equal(Date.Today.AddDays(30).ToString("dd.MM.yyyy"), form.txtNextReview.Text)
            ' After an older review, a publish restarted the cycle today: saving the identity keeps that start.
            Komut("UPDATE SIRKET..TDOCINFO SET LASTREVIEW=@OLD WHERE FAMILYID=@ID", "@OLD", Date.Today.AddDays(-100), "@ID", docId)
            ' With LASTREVIEW 100 days back, counting from it would give today minus 70; the
            ' assertion expects today plus 30.
            Call New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString).SaveInfo(docId, "0001", row("DOCCODE").ToString(), "", "", "", 30)
            Assert.Equal(Date.Today.AddDays(30), CDate(Bilgi(docId)("NEXTREVIEW")).Date)
            menu.Close()
        End Using
    End Sub
End Class
