' The maker's shared library ObredexCommon: the session settings, message boxes, the user's saved
' layouts and the list settings that the forms ask for.
Imports System.Data.SqlClient
Imports System.IO
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid

Namespace Global.ObredexCommon

    ''' <summary>
    ''' The session's settings, filled once by the start.
    ''' </summary>
    Public Module Islemler
        ''' <summary>
        ''' FrmFolderDef opens its own connection from this command's connection string, so this
        ''' property must be set before that form is created.
        ''' </summary>
        Public Property Command As SqlCommand
        ''' <summary>
        ''' Both database names are put into SQL text as prefixes in the form Name..Table, not
        ''' passed as parameters.
        ''' </summary>
        Public Property SirketName As String
        Public Property MasterName As String
        Public Property KulKod As String
        Public Property KulAdi As String
        Public Property ApplicationName As String
        ''' <summary>
        ''' When this is empty or whitespace, SaveRestore.EventObject and Grid.ListeAyar neither
        ''' restore nor save layouts.
        ''' </summary>
        Public Property LayoutPath As String
        Public Property DtKullanicilarAktif As DataTable
    End Module

    Namespace Obredex.Editors

        Public Class Messages
            Private ReadOnly baslik As String
            Public ReadOnly Property Saved As String = "Kayıt işlemi tamamlandı."
            Public ReadOnly Property AskSave As String = "Kaydetmek istediğinizden emin misiniz?"

            Public Sub New()
                ' ApplicationName is read once, when the object is built. A Messages made before
                ' the module is filled keeps an empty caption.
                Me.New(Islemler.ApplicationName)
            End Sub

            Public Sub New(applicationName As String)
                ' A Nothing name becomes an empty caption.
                baslik = If(applicationName, String.Empty)
            End Sub

            Public Sub Hata(ex As Exception)
                XtraMessageBox.Show(ex.Message, baslik, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Sub

            Public Sub Mesaj(text As String, warning As Boolean)
                XtraMessageBox.Show(text, baslik, MessageBoxButtons.OK, If(warning, MessageBoxIcon.Warning, MessageBoxIcon.Information))
            End Sub

            Public Function Sor(text As String, warning As Boolean) As DialogResult
                ' Any result other than OK, including closing the box, is reported as Cancel.
                Return If(XtraMessageBox.Show(text, baslik, MessageBoxButtons.OKCancel, If(warning, MessageBoxIcon.Warning, MessageBoxIcon.Question)) = DialogResult.OK, DialogResult.OK, DialogResult.Cancel)
            End Function
        End Class

        ''' <summary>
        ''' Keeps a user's layout of a grid view or a dock manager in LayoutPath\user_key, restored
        ''' now and saved again when the form closes.
        ''' </summary>
        Public Class SaveRestore
            Private ReadOnly klasor As String, kullanici As String

            Public Sub New(layoutPath As String, user As String)
                klasor = layoutPath
                kullanici = user
            End Sub

            Public Sub EventObject(target As Object, key As String)
                ' Without a layout folder nothing is restored and no closing handler is added.
                If String.IsNullOrWhiteSpace(klasor) Then Return
                ' The file name joins user and key with an underscore. For example, user "U1" and
                ' key "FrmFolderDef_Yetkiler" give U1_FrmFolderDef_Yetkiler inside the layout
                ' folder.
                Dim dosya = Path.Combine(klasor, kullanici & "_" & key)
                Dim view = TryCast(target, GridView)
                If view IsNot Nothing Then
                    ' Grid views are handed to Grid.Bagla, which restores and saves their columns.
                    Views.Grid.Bagla(view, dosya)
                    Return
                End If
                Dim manager = TryCast(target, DevExpress.XtraBars.Docking.DockManager)
                ' Any other target, or a dock manager with no form, is ignored.
                Dim form = TryCast(manager?.Form, Form)
                If form Is Nothing Then Return
                If File.Exists(dosya) Then
                    For Each satir In XElement.Load(dosya).Elements("panel")
                        ' Panels are found by Name anywhere in the form's control tree. Saved
                        ' names with no matching panel are skipped.
                        Dim panel = TryCast(FormdakiKontrol(form, satir.@name), DevExpress.XtraBars.Docking.DockPanel)
                        If panel IsNot Nothing Then panel.Size = New Size(CInt(satir.@width), CInt(satir.@height))
                    Next
                End If
                ' A new handler is added on each call, so binding the same form twice writes the
                ' file twice at closing.
                AddHandler form.FormClosing, Sub()
                                                         Dim kok As New XElement("dock")
                                                         ' Every DockPanel in the whole control tree is saved
                                                         ' as it is at closing time.
                                                         For Each panel In TumKontroller(form).OfType(Of DevExpress.XtraBars.Docking.DockPanel)()
                                                             kok.Add(New XElement("panel", New XAttribute("name", panel.Name), New XAttribute("width", panel.Width), New XAttribute("height", panel.Height)))
                                                         Next
                                                         Views.Grid.Yaz(kok, dosya)
                                                     End Sub
            End Sub

            Private Shared Function FormdakiKontrol(form As Control, name As String) As Control
                ' This returns the first match in depth-first order, or Nothing.
                Return TumKontroller(form).FirstOrDefault(Function(control) control.Name = name)
            End Function

            Private Shared Function TumKontroller(parent As Control) As IEnumerable(Of Control)
                ' Each control is followed by all of its descendants before its next sibling. The
                ' sequence is evaluated lazily, each time it is enumerated.
                Return parent.Controls.Cast(Of Control)().SelectMany(Function(control) {control}.Concat(TumKontroller(control)))
            End Function
        End Class
    End Namespace

    Namespace Obredex.Views

        ''' <summary>
        ''' The list settings of a grid view. With a key, the user's column layout is kept in
        ''' LayoutPath\user_key_viewName.
        ''' </summary>
        Public Class Grid
            Private ReadOnly view As GridView
            Private ReadOnly anahtar As String

            Public Sub New(view As GridView)
                Me.view = view
            End Sub

            Public Sub New(view As GridView, bar As Object, key As String)
                Me.view = view
                anahtar = key
            End Sub

            Public Sub ListeAyar(rowHeight As Integer, autoFilter As Boolean)
                view.RowHeight = rowHeight
                view.OptionsView.ShowAutoFilterRow = autoFilter
                ' Binding needs both a key and a layout folder. For example, user "U1", key "Docs"
                ' and view "gridView1" give the file U1_Docs_gridView1.
                If Not String.IsNullOrWhiteSpace(anahtar) AndAlso Not String.IsNullOrWhiteSpace(Islemler.LayoutPath) Then
                    Bagla(view, Path.Combine(Islemler.LayoutPath, Islemler.KulKod & "_" & anahtar & "_" & view.Name))
                End If
            End Sub

            ''' <summary>
            ''' Only the row height is set here; no layout is restored or saved.
            ''' </summary>
            Public Sub VeriListeAyar(rowHeight As Integer)
                view.RowHeight = rowHeight
            End Sub

            ''' <summary>
            ''' Restores the columns' order, width and visibility from the file, if there is one,
            ''' and writes them back when the grid's form closes.
            ''' </summary>
            Friend Shared Sub Bagla(view As GridView, dosya As String)
                If File.Exists(dosya) Then
                    For Each satir In XElement.Load(dosya).Elements("column")
                        ' Saved entries are matched to columns by FieldName, and entries for
                        ' fields the view no longer has are skipped.
                        Dim kolon = view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().FirstOrDefault(Function(c) c.FieldName = satir.@field)
                        If kolon Is Nothing Then Continue For
                        kolon.Width = CInt(satir.@width)
                        kolon.Visible = CBool(satir.@visible)
                        ' Hidden columns are saved with a VisibleIndex of -1, so the index is
                        ' applied only to visible ones.
                        If kolon.Visible Then kolon.VisibleIndex = CInt(satir.@index)
                    Next
                End If
                Dim form = view.GridControl.FindForm()
                ' A grid not yet placed on a form gets its layout restored, but it is not saved
                ' when closing.
                If form Is Nothing Then Return
                ' All columns are written, hidden ones included, with their width, visibility and
                ' visible index.
                AddHandler form.FormClosing, Sub() Yaz(New XElement("grid", view.Columns.Cast(Of DevExpress.XtraGrid.Columns.GridColumn)().Select(Function(c) New XElement("column", New XAttribute("field", c.FieldName), New XAttribute("width", c.Width), New XAttribute("visible", c.Visible), New XAttribute("index", c.VisibleIndex)))), dosya)
            End Sub

            Friend Shared Sub Yaz(kok As XElement, dosya As String)
                Try
                    ' Missing folders on the path are created, and a folder that already exists is
                    ' left as it is.
                    Directory.CreateDirectory(Path.GetDirectoryName(dosya))
                    kok.Save(dosya)
                Catch ex As IOException
                    Debug.WriteLine(ex.Message)
                End Try
            End Sub
        End Class
    End Namespace
End Namespace
