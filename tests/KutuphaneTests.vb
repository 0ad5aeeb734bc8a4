''' <summary>
''' The maker's libraries as the program uses them: the activity writer and its names, and the
''' inherited folder rights.
''' </summary>
Public Class KutuphaneTests

    ''' <summary>
    ''' Each library call adds one activity after the creation, and DescribeActivities names them in
    ''' id order with the user who wrote them.
    ''' </summary>
    <Fact>
    Public Sub DegisikliklerinAktiviteleriAdlariylaListelenir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form As FrmDocument = Nothing
            Dim docId = DokumanTests.Hazir(menu, "Aktivite Adları", diyalog, form)
            Dim target = DokumanTests.YeniDokuman(form, DokumanTests.Dosya("hedef.pdf"), "Aktivite Hedef", diyalog)
            Dim trace = New DokumanIzlenebilirlik(ObredexCommon.Islemler.Command.Connection.ConnectionString)
            trace.SaveInfo(docId, "0001", "AKT-1", "", "", "", 90)
            trace.Link(docId, "0001", target, "Ek", True)
            trace.Review(docId, "0001", "Uygun")
            ' Ordered by activity id, so the names come out in the order the calls were made.
            Dim data = Komut("SELECT * FROM SIRKET..TDOCAKT WHERE DOCAKTMODUL=1 AND DOCAKTREFNO=@ID ORDER BY DOCKAKTID", "@ID", docId)
            DokumanIzlenebilirlik.DescribeActivities(data)
            Assert.Equal({"Oluşturuldu", "Doküman Kimliği Güncellendi", "Doküman Bağlantısı", "Gözden Geçirme"}, data.AsEnumerable().Select(Function(r) r("ACTIONNAME").ToString()).ToArray())
            Assert.All(data.AsEnumerable(), Sub(r) Assert.Equal("ADMIN", r("DOCAKTILKKULKOD")))
            ' A negative stored type reads as its absolute value.
            data.Rows(0)("DOCAKTKOD") = "" : data.Rows(0)("DOCAKTTIPI") = -6
            DokumanIzlenebilirlik.DescribeActivities(data)
            Assert.Equal("Onaylandı", data.Rows(0)("ACTIONNAME"))
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Arguments come in pairs of FOLID and path, and names are "K" plus the id. ADMIN on folder 1
    ''' has read and send-to-approval only, while AYSE on folder 3 has every right.
    ''' </summary>
    Private Shared Function Miras(ParamArray klasorler() As Object) As KlasorYetkiMiras
        Dim folders As New DataTable
        folders.Columns.Add("FOLID", GetType(Integer)) : folders.Columns.Add("FOLNAME", GetType(String)) : folders.Columns.Add("FOLPATH", GetType(String))
        For index = 0 To klasorler.Length - 1 Step 2
            folders.Rows.Add(klasorler(index), "K" & klasorler(index).ToString(), klasorler(index + 1))
        Next
        Dim permissions As New DataTable
        For Each column In {"FOLYETKULKOD", "FOLYETOKUMA", "FOLYETYAZMA", "FOLYETSILME", "FOLYETGORUNTULE", "FOLYETONAYGONDER", "FOLYETONAY", "FOLYETARSIV"}
            permissions.Columns.Add(column, If(column = "FOLYETKULKOD", GetType(String), GetType(Boolean)))
        Next
        permissions.Columns.Add("FOLYETFOLID", GetType(Integer))
        permissions.Rows.Add("ADMIN", True, False, False, False, True, False, False, 1)
        permissions.Rows.Add("AYSE", True, True, True, True, True, True, True, 3)
        Return New KlasorYetkiMiras(folders, permissions)
    End Function

    <Fact>
    Public Sub YetkiEnYakinSatirliKlasordenGelir()
        ' Each path holds its ancestors' ids: 2 lies under 1, 3 under 2, 4 under 3, and 5 stands
        ' apart.
        Dim yetkiler = Miras(1, "/k", 2, "/k/1", 3, "/k/1/2", 4, "/k/1/2/3", 5, "/baska")
        ' Folder 2 has no rows: folder 1's.
        Dim yetki = yetkiler.UserPermission(2, "admin")
        Assert.True(yetki.FOLYETOKUMA)
        Assert.True(yetki.FOLYETONAYGONDER)
        Assert.False(yetki.FOLYETYAZMA)
        ' Folder 4: folder 3's rows, where ADMIN has none.
        Assert.Equal(3, yetkiler.SourceId(4))
        ' The nearest rows win outright: folder 3's AYSE row hides folder 1's ADMIN row.
        Assert.False(yetkiler.UserPermission(4, "ADMIN").FOLYETOKUMA)
        ' No rows up the chain: read, write, delete and view, but no workflow rights.
        Dim serbest = yetkiler.UserPermission(5, "ADMIN")
        Assert.True(serbest.FOLYETOKUMA AndAlso serbest.FOLYETYAZMA AndAlso serbest.FOLYETSILME AndAlso serbest.FOLYETGORUNTULE)
        Assert.False(serbest.FOLYETONAY)
        ' Folders 1 and 2 are readable through ADMIN's row and folder 5 through having no rows;
        ' folders 3 and 4 are not.
        Assert.Equal("<folders><id>1</id><id>2</id><id>5</id></folders>", yetkiler.ReadableFoldersXml("ADMIN"))
    End Sub
End Class
