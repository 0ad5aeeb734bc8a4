' The maker's shared library ObredexForms: the "Dışa Ver" dialog, which writes a grid view's visible
' columns and rows to a CSV file that the user picks.
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Namespace Global.ObredexForms

    Public Class FrmExport
        Inherits XtraForm

        ''' <summary>
        ''' The grid whose visible columns and rows are written. It is fixed at construction, and
        ''' btnKaydet_Click reads its current state when clicked.
        ''' </summary>
        Private ReadOnly view As GridView
        Friend ReadOnly txtDosya As New TextEdit With {.Dock = DockStyle.Top}
        Friend WithEvents btnSec As New SimpleButton With {.Text = "Gözat...", .Dock = DockStyle.Top}
        Friend WithEvents btnKaydet As New SimpleButton With {.Text = "Kaydet", .Dock = DockStyle.Bottom}

        Public Sub New(view As GridView, title As String)
            Me.view = view
            Text = title & " — Dışa Ver"
            ClientSize = New Size(420, 90)
            StartPosition = FormStartPosition.CenterParent
            Controls.AddRange(New Control() {btnKaydet, btnSec, txtDosya})
            ' The default target is the user's Personal folder plus the title and ".csv". For
            ' example, the title "Klasörler" gives "Klasörler.csv" there.
            txtDosya.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), title & ".csv")
        End Sub

        Private Sub btnSec_Click(sender As Object, e As EventArgs) Handles btnSec.Click
            ' The dialog opens on the current path, and only an OK result replaces it.
            Using dialog As New SaveFileDialog With {.Filter = "CSV (*.csv)|*.csv", .FileName = txtDosya.Text}
                If dialog.ShowDialog(Me) = DialogResult.OK Then txtDosya.Text = dialog.FileName
            End Using
        End Sub

        Private Sub btnKaydet_Click(sender As Object, e As EventArgs) Handles btnKaydet.Click
            Try
                ' Columns are taken in their visible order, except the one whose field is "resim".
                Dim kolonlar = view.VisibleColumns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Where(Function(c) c.FieldName <> "resim").ToList()
                ' The header uses each caption, or the field name when Caption is Nothing; an
                ' empty caption stays empty.
                Dim satirlar As New List(Of String) From {String.Join(";", kolonlar.Select(Function(c) Alan(If(c.Caption, c.FieldName))))}
                For index = 0 To view.DataRowCount - 1
                    Dim i = index
                    ' A Nothing cell becomes an empty string, and DBNull.Value also gives an empty
                    ' string through ToString.
                    satirlar.Add(String.Join(";", kolonlar.Select(Function(c) Alan(If(view.GetRowCellValue(i, c.FieldName), String.Empty).ToString()))))
                Next
                ' Fields are separated by semicolons, and UTF8Encoding(True) writes a byte order
                ' mark at the start of the file.
                File.WriteAllLines(txtDosya.Text.Trim(), satirlar, New Text.UTF8Encoding(True))
                ' Setting DialogResult closes the modal dialog with OK. After an exception the
                ' dialog stays open, so the user can change the path and try again.
                DialogResult = DialogResult.OK
            Catch ex As Exception
                XtraMessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Sub

        Private Shared Function Alan(value As String) As String
            ' Every field is quoted and inner quotes are doubled, so a"b becomes "a""b" and
            ' Nothing becomes "".
            Return """" & If(value, String.Empty).Replace("""", """""") & """"
        End Function
    End Class
End Namespace
