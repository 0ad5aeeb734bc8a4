Imports System.Data.SqlClient
Imports System.IO

''' <summary>
''' The program's start: the settings, the base tables, the user and the main window.
''' </summary>
Public Module Baslangic

    ''' <summary>
    ''' The user is taken from the settings, or from the command line: SelviDor.exe [code [name]].
    ''' </summary>
    Public Sub Main(args As String())
        Application.EnableVisualStyles()
        Try
            Hazirla(If(args.Length > 0, args(0), My.Settings.KulKod), If(args.Length > 1, args(1), If(args.Length > 0, args(0), My.Settings.KulAdi)))
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SelviDor", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End Try
        Application.Run(New FrmAnaMenu())
    End Sub

    ''' <summary>
    ''' Fills the session settings, creates the base tables when they are missing, signs the user
    ''' in (a plain stand-in: no password, a missing user is added as active) and creates the
    ''' document root.
    ''' </summary>
    Public Sub Hazirla(kulKod As String, kulAdi As String)
        Dim ev = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "SelviDor")
        ObredexCommon.Islemler.Command = New SqlCommand() With {.Connection = New SqlConnection(My.Settings.ConnectionString)}
        ObredexCommon.Islemler.SirketName = My.Settings.SirketName
        ObredexCommon.Islemler.MasterName = My.Settings.MasterName
        ObredexCommon.Islemler.KulKod = kulKod
        ObredexCommon.Islemler.KulAdi = kulAdi
        ObredexCommon.Islemler.ApplicationName = "SelviDor"
        ObredexCommon.Islemler.LayoutPath = If(My.Settings.LayoutPath = "", Path.Combine(ev, "Layout"), My.Settings.LayoutPath)
        ObredexKaliteCommon.Islemler.geceliRoot = If(My.Settings.geceliRoot = "", Path.Combine(ev, "Dokumanlar"), My.Settings.geceliRoot)

        Dim master = "[" & My.Settings.MasterName.Replace("]", "]]") & "].dbo."
        Using connection As New SqlConnection(My.Settings.ConnectionString)
            connection.Open()
            Using command As New SqlCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Schema.sql")).Replace("[SIRKET].dbo.", "[" & My.Settings.SirketName.Replace("]", "]]") & "].dbo.").Replace("[MASTER].dbo.", master), connection)
                command.ExecuteNonQuery()
                command.CommandText = "IF NOT EXISTS(SELECT 1 FROM " & master & "TKULDETAY WHERE KULKOD=@KULKOD) INSERT INTO " & master & "TKULDETAY(KULKOD,KULADI,KULFLAG) VALUES(@KULKOD,@KULADI,1)"
                command.Parameters.AddWithValue("@KULKOD", kulKod)
                command.Parameters.AddWithValue("@KULADI", kulAdi)
                command.ExecuteNonQuery()
                command.CommandText = "SELECT KULKOD,KULADI FROM " & master & "TKULDETAY WHERE KULFLAG=1 ORDER BY KULADI"
                Dim users As New DataTable
                Using adapter As New SqlDataAdapter(command) : adapter.Fill(users) : End Using
                ObredexCommon.Islemler.DtKullanicilarAktif = users
            End Using
        End Using
        Directory.CreateDirectory(ObredexCommon.Islemler.LayoutPath)
        Call New Program().FolderCreate()
    End Sub
End Module

''' <summary>
''' The main window: an MDI parent that opens the documents and the folder definitions.
''' </summary>
Public Class FrmAnaMenu
    Inherits Form

    Friend WithEvents mnuDokumanlar As New ToolStripMenuItem("Dokümanlar")
    Friend WithEvents mnuKlasorTanimlari As New ToolStripMenuItem("Klasör Tanımları")

    Public Sub New()
        Text = "SelviDor — " & ObredexCommon.Islemler.KulAdi
        IsMdiContainer = True
        Size = New Size(1400, 900)
        WindowState = FormWindowState.Maximized
        Dim menu As New MenuStrip
        menu.Items.AddRange(New ToolStripItem() {mnuDokumanlar, mnuKlasorTanimlari})
        MainMenuStrip = menu
        Controls.Add(menu)
    End Sub

    Private Sub mnuDokumanlar_Click(sender As Object, e As EventArgs) Handles mnuDokumanlar.Click
        Dim form As New FrmDocument With {.MdiParent = Me}
        form.Show()
    End Sub

    Private Sub mnuKlasorTanimlari_Click(sender As Object, e As EventArgs) Handles mnuKlasorTanimlari.Click
        Dim form As New FrmFolderDef With {.MdiParent = Me}
        form.Show()
    End Sub
End Class
