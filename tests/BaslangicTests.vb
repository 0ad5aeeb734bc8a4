''' <summary>
''' Starts the main window and checks its start state: an MDI container whose menu holds exactly the
''' two entries Dokümanlar and Klasör Tanımları, each opening its own form. It also checks that
''' ADMIN is recorded as signed in, that the document root exists and that no dialog was shown. The
''' Finally closes the window even when an assertion fails.
''' </summary>
Public Class BaslangicTests

    <Fact>
    Public Sub AnaPencereIkiGirisiAcar()
        Using diyalog As New Diyaloglar
            Dim menu = Ortam.AnaMenu()
            Try
                Assert.True(menu.IsMdiContainer)
                Assert.Equal({"Dokümanlar", "Klasör Tanımları"}, menu.MainMenuStrip.Items.Cast(Of ToolStripItem)().Select(Function(i) i.Text).ToArray())
                Assert.IsType(Of FrmDocument)(menu.Ac(Of FrmDocument)(menu.mnuDokumanlar))
                Assert.IsType(Of FrmFolderDef)(menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari))
                ' The start signed the user in and created the document root.
                Assert.Equal(1, Komut("SELECT COUNT(*) N FROM SELVIMASTER..TKULDETAY WHERE KULKOD='ADMIN' AND KULFLAG=1").Rows(0)(0))
                Assert.True(Directory.Exists(ObredexKaliteCommon.Islemler.geceliRoot))
                Assert.Empty(diyalog.Gorulen)
            Finally
                menu.Close()
            End Try
        End Using
    End Sub
End Class
