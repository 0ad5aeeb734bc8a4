' The test environment: the program's own start (Baslangic.Hazirla, with the tests' own stand-in
' and folders in its settings), its main window, and an answerer for the modal dialogs that the
' forms open (message boxes, input boxes, the file dialog, the export dialog).
Imports System.Reflection

Public Module Ortam
    Private hazir As Boolean

    ''' <summary>
    ''' Starts the program as Sub Main does, once per run, and opens its main window.
    ''' </summary>
    Public Function AnaMenu() As FrmAnaMenuTest
        If Not hazir Then
            Dim ayarlar = Global.SelviDor.My.MySettings.Default
            ayarlar("ConnectionString") = "Data Source=127.0.0.1,14339;Initial Catalog=SELVIDOR;User ID=sa;Password=sa;Pooling=false"
            ayarlar("geceliRoot") = "/tmp/selvidor-tests/Dokumanlar"
            ayarlar("LayoutPath") = "/tmp/selvidor-tests/Layout"
            Baslangic.Hazirla("ADMIN", "Yönetici")
            hazir = True
        End If
        Dim menu As New FrmAnaMenuTest
        menu.Show()
        Pompala()
        Return menu
    End Function

    ''' <summary>
    ''' Lets the message loop run, so that BeginInvoke'd work and timers are done.
    ''' </summary>
    Public Sub Pompala(Optional milliseconds As Integer = 150)
        Dim bitis = Date.Now.AddMilliseconds(milliseconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop While Date.Now < bitis
    End Sub

    ''' <summary>
    ''' The last file that the desktop's association was handed (tests/run.sh sets it up); xdg-open
    ''' runs on its own, so it is waited for.
    ''' </summary>
    Public Function Acilan() As String
        Dim yol = "/tmp/selvidor-tests/opened.txt"
        For deneme = 1 To 50
            If File.Exists(yol) Then Return File.ReadAllLines(yol).Last()
            Pompala(100)
        Next
        Return ""
    End Function

    Public Function Komut(sql As String, ParamArray values() As Object) As DataTable
        Using connection As New SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString), command As New SqlCommand(sql.Replace("SIRKET..", ObredexCommon.Islemler.SirketName & ".."), connection)
            For index = 0 To values.Length - 1 Step 2 : command.Parameters.AddWithValue(CStr(values(index)), values(index + 1)) : Next
            Dim data As New DataTable
            Using adapter As New SqlDataAdapter(command) : adapter.Fill(data) : End Using
            Return data
        End Using
    End Function

    Public Function Alan(Of T)(form As Object, name As String) As T
        Return CType(form.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form), T)
    End Function

    Public Function Cagir(form As Object, name As String, ParamArray args() As Object) As Object
        Return form.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(form, args)
    End Function
End Module

''' <summary>
''' The program's main window, with the menu entries clicked as a user does.
''' </summary>
Public Class FrmAnaMenuTest
    Inherits FrmAnaMenu

    Public Function Ac(Of T As Form)(entry As ToolStripMenuItem) As T
        entry.PerformClick()
        Pompala()
        Return MdiChildren.OfType(Of T)().Last()
    End Function
End Class

''' <summary>
''' Answers the modal dialogs in the order the test queued its answers; a dialog with no answer
''' queued is accepted with OK. Every dialog's text is kept in Gorulen.
''' </summary>
Public Class Diyaloglar
    Implements IDisposable
    Private WithEvents zamanlayici As New Timer With {.Interval = 40, .Enabled = True}
    Private ReadOnly cevaplar As New Queue(Of Action(Of Form))
    Private ReadOnly islenen As New HashSet(Of Form)
    Public ReadOnly Gorulen As New List(Of String)

    Public Function Cevap(answer As Action(Of Form)) As Diyaloglar
        cevaplar.Enqueue(answer)
        Return Me
    End Function

    Public Function Tamam() As Diyaloglar
        Return Cevap(Sub(f) f.DialogResult = DialogResult.OK)
    End Function

    Public Function Iptal() As Diyaloglar
        Return Cevap(Sub(f) f.DialogResult = DialogResult.Cancel)
    End Function

    ''' <summary>
    ''' Types the text into the dialog's first text box and presses OK (input boxes, export).
    ''' </summary>
    Public Function Yaz(text As String) As Diyaloglar
        Return Cevap(Sub(f)
                         Kontroller(f).OfType(Of TextBox)().First().Text = text
                         Dim kaydet = Kontroller(f).OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Kaydet")
                         If kaydet IsNot Nothing Then kaydet.PerformClick() Else f.DialogResult = DialogResult.OK
                     End Sub)
    End Function

    ''' <summary>
    ''' Picks a file in the file dialog: its name box takes the path, then its open button.
    ''' </summary>
    Public Function Dosya(path As String) As Diyaloglar
        Return Cevap(Sub(f)
                         Kontroller(f).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                         Kontroller(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "").StartsWith("Open")).PerformClick()
                     End Sub)
    End Function

    Public ReadOnly Property Bekleyen As Integer
        Get
            Return cevaplar.Count
        End Get
    End Property

    Private Sub zamanlayici_Tick(sender As Object, e As EventArgs) Handles zamanlayici.Tick
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Modal OrElse Not f.Visible OrElse islenen.Contains(f) Then Continue For
            islenen.Add(f)
            Gorulen.Add(f.Text & ": " & String.Join(" ", Kontroller(f).OfType(Of Label)().Select(Function(l) l.Text)) & Metin(f))
            ' The answer runs from the dialog's own message loop, so that the dialogs it opens in
            ' turn are answered by later ticks.
            Dim cevap = If(cevaplar.Count > 0, cevaplar.Dequeue(), Sub(d As Form) d.DialogResult = DialogResult.OK)
            f.BeginInvoke(New MethodInvoker(Sub()
                                                Try
                                                    cevap(f)
                                                Catch ex As Exception
                                                    Gorulen.Add("Cevaplanamadı: " & ex.Message)
                                                    f.DialogResult = DialogResult.Cancel
                                                End Try
                                            End Sub))
        Next
    End Sub

    ''' <summary>
    ''' Mono's own message box draws its text, so it is read from the form's field.
    ''' </summary>
    Private Shared Function Metin(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, "", CStr(field.GetValue(f)))
    End Function

    Private Shared Function Kontroller(parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Kontroller(c)))
    End Function

    ''' <summary>
    ''' Closes what the test left open, so that a failed test doesn't block the next one.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form)().Reverse().ToList()
            If f.Modal Then f.DialogResult = DialogResult.Cancel Else f.Close()
        Next
        zamanlayici.Dispose()
    End Sub
End Class
