Imports System.IO

''' <summary>
''' Shows a PDF's pages one under another, rendered to PNG images by poppler-utils' pdftoppm.
''' </summary>
Public Class userTfonPreviewPdf
    Inherits UserControl

    Public Sub New(filePath As String)
        AutoScroll = True
        ' A GUID-named temp folder per preview keeps page files apart, so the whole folder can be
        ' deleted after loading.
        Dim klasor = Path.Combine(Path.GetTempPath(), "SelviDorPdf_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(klasor)
        ' pdftoppm writes one PNG per page at 80 dpi, named from the sayfa prefix and the page
        ' number; waiting for exit lets it finish writing.
        Using islem = Process.Start(New ProcessStartInfo("pdftoppm", "-png -r 80 """ & filePath & """ """ & Path.Combine(klasor, "sayfa") & """") With {.UseShellExecute = False, .CreateNoWindow = True})
            islem.WaitForExit()
        End Using
        Dim sayfalar As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .WrapContents = False}
        ' Sorting by length first keeps numeric order: sayfa-2.png (11 characters) comes before
        ' sayfa-10.png (12), which plain name order would reverse.
        For Each sayfa In Directory.GetFiles(klasor, "*.png").OrderBy(Function(name) name.Length).ThenBy(Function(name) name)
            Using akis As New MemoryStream(File.ReadAllBytes(sayfa))
                Dim resim = Image.FromStream(akis)
                ' Copying into a new Bitmap frees the image from the stream that Image.FromStream
                ' keeps using, so the stream can close and the folder be deleted.
                sayfalar.Controls.Add(New PictureBox With {.Image = New Bitmap(resim), .SizeMode = PictureBoxSizeMode.AutoSize})
            End Using
        Next
        Directory.Delete(klasor, True)
        Controls.Add(sayfalar)
    End Sub
End Class

''' <summary>
''' Shows a picture file scaled to the control.
''' </summary>
Public Class userTfonPreviewpic
    Inherits UserControl

    Public Sub New(filePath As String)
        Using akis As New MemoryStream(File.ReadAllBytes(filePath))
            Controls.Add(New PictureBox With {.Image = New Bitmap(Image.FromStream(akis)), .SizeMode = PictureBoxSizeMode.Zoom, .Dock = DockStyle.Fill})
        End Using
    End Sub
End Class
