''' <summary>
''' DokumanIzlenebilirlik on the SQL Server stand-in: the schema, readable versions, and the
''' permanent delete's rollback.
''' </summary>
Public Class SemaTests

    ''' <summary>
    ''' A new instance on each call, on the program's current connection string.
    ''' </summary>
    Private Shared Function Trace() As DokumanIzlenebilirlik
        Return New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    End Function

    <Fact>
    Public Sub SemaYeniVeritabanindaIkiKezKurulur()
        ' Opening and closing the main window makes sure the one-time start has run.
        AnaMenu().Close()
        Dim ayarlar = Global.SelviDor.My.MySettings.Default
        Dim eski = ayarlar("SirketName")
        Try
            ' A random company name gives an empty database, and EnsureSchema must succeed twice
            ' on it; the name and start are restored even if that fails.
            ayarlar("SirketName") = "TAZE" & Guid.NewGuid().ToString("N").Substring(0, 8)
            Baslangic.Hazirla("ADMIN", "Yönetici")
            Trace().EnsureSchema()
            Trace().EnsureSchema()
            Assert.Equal(0, Trace().Versions().Rows.Count)
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TDOCINFO").Rows(0)(0))
        Finally
            ayarlar("SirketName") = eski
            Baslangic.Hazirla("ADMIN", "Yönetici")
        End Try
    End Sub

    <Fact>
    Public Sub OkunabilirSurumlerMirasYetkisiniIzler()
        AnaMenu().Close()
        Trace().EnsureSchema()
        Dim root = ObredexKaliteCommon.Islemler.geceliRoot
        Dim yeni = Function(path As String, name As String) CInt(Komut("INSERT INTO SIRKET..TFOLDER(FOLPATH,FOLNAME) VALUES(@P,@N); SELECT CAST(SCOPE_IDENTITY() AS INT)", "@P", path, "@N", name).Rows(0)(0))
        Dim ust = yeni(root, "Miras Üst")
        ' The child's path is the parent's path plus the parent's id, the layout the rights lookup
        ' follows.
        Dim alt = yeni(Path.Combine(root, ust.ToString()), "Miras Alt")
        Dim docId = CInt(Komut("INSERT INTO SIRKET..TDOCUMENT(DOCFOLID,DOCNAME,DOCCAPTION,DOCEXTENSION) VALUES(@F,'m.pdf','Miras','.pdf'); SELECT CAST(SCOPE_IDENTITY() AS INT)", "@F", alt).Rows(0)(0))
        Using connection As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            connection.Open()
            Trace().SaveVersion(New SqlCommand("", connection), docId, docId, "0001", 0)
        End Using
        ' True filters by the user's folder rights; the last check, with False, lists the version
        ' regardless.
        Dim gorunur = Function() Trace().Versions(0, True).AsEnumerable().Any(Function(r) CInt(r("DOCID")) = docId)
        ' The parent's rows decide for the child, which has none: another user's only.
        Komut("INSERT INTO SIRKET..TFOLYET(FOLYETFOLID,FOLYETKULKOD,FOLYETOKUMA) VALUES(@F,'BASKA',1)", "@F", ust)
        Assert.False(gorunur())
        Komut("INSERT INTO SIRKET..TFOLYET(FOLYETFOLID,FOLYETKULKOD,FOLYETOKUMA) VALUES(@F,'ADMIN',1)", "@F", ust)
        Assert.True(gorunur())
        ' The child's own rows come first.
        Komut("INSERT INTO SIRKET..TFOLYET(FOLYETFOLID,FOLYETKULKOD,FOLYETOKUMA) VALUES(@F,'ADMIN',0)", "@F", alt)
        ' The child's own ADMIN row with read 0 overrides the parent's ADMIN row with read 1.
        Assert.False(gorunur())
        Assert.True(Trace().Versions(0, False).AsEnumerable().Any(Function(r) CInt(r("DOCID")) = docId))
    End Sub

    <Fact>
    Public Sub EskiSurumListesiyleSilmeGeriAlinirDosyalarKalir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = DokumanTests.Hazir(menu, "Sil Geri", diyalog, form)
            Dim stored = Path.Combine(ObredexKaliteCommon.Islemler.geceliRoot, form.lblFolderID.Caption, docId & "_0001.pdf")
            ' A version list that doesn't match the family makes DeleteFamily throw, after which
            ' the file, the version row and the absence of a delete activity show that nothing was
            ' kept.
            Assert.Throws(Of InvalidOperationException)(Function() Trace().DeleteFamily(docId, "0001", "Eski liste", {docId, docId + 1000}, {stored}))
            Assert.True(File.Exists(stored))
            Assert.Empty(Directory.GetFiles(Path.GetDirectoryName(stored), "*.delete-*"))
            Assert.Equal(1, Komut("SELECT COUNT(*) FROM SIRKET..TDOCVERSION WHERE FAMILYID=@ID", "@ID", docId).Rows(0)(0))
            Assert.DoesNotContain("9DOC_DELETE", DokumanTests.Aktiviteler(docId))
            menu.Close()
        End Using
    End Sub
End Class
