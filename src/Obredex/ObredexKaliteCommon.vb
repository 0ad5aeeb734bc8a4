' The maker's shared library ObredexKaliteCommon: the document root, change tracking of a form,
' the activity writer, the activity types and the record classes the forms fill.
Imports System.Data.SqlClient

Namespace Global.ObredexKaliteCommon.Islemler
    Public Module KaliteAyarlar
        ''' <summary>
        ''' The document root: every folder's directory lies below it.
        ''' </summary>
        Public Property geceliRoot As String
    End Module
End Namespace

Namespace Global.ObredexKaliteCommon

    ''' <summary>
    ''' Tracks whether a form holds unsaved changes (Bekle). It is made before InitializeComponent,
    ''' so it waits for the form's Load to watch the editors.
    ''' </summary>
    Public Class KayitDegisiklikTakibi
        Private duraklatma As Integer
        Public Property Bekle As Boolean

        Public Sub New(form As Form)
            AddHandler form.Load, Sub() Izle(form)
        End Sub

        Private Sub Izle(parent As Control)
            For Each control As Control In parent.Controls
                Dim editor = TryCast(control, DevExpress.XtraEditors.BaseEdit)
                If editor IsNot Nothing Then AddHandler editor.EditValueChanged, Sub() If duraklatma = 0 Then Bekle = True
                Izle(control)
            Next
        End Sub

        ''' <summary>
        ''' Stops the tracking until the returned scope is disposed. Calls nest.
        ''' </summary>
        Public Function TakibiDurdur() As IDisposable
            duraklatma += 1
            Return New Kapsam(Sub() duraklatma -= 1)
        End Function

        ''' <summary>
        ''' Empties the given fields without counting it as a change.
        ''' </summary>
        Public Sub AlanlariTemizle(controls As IEnumerable(Of Control))
            Using TakibiDurdur()
                For Each control In controls
                    Dim editor = TryCast(control, DevExpress.XtraEditors.BaseEdit)
                    If editor IsNot Nothing Then editor.EditValue = Nothing Else control.Text = ""
                Next
            End Using
        End Sub

        Private Class Kapsam
            Implements IDisposable
            Private bitir As Action
            Public Sub New(bitir As Action)
                Me.bitir = bitir
            End Sub
            Public Sub Dispose() Implements IDisposable.Dispose
                If bitir IsNot Nothing Then bitir()
                bitir = Nothing
            End Sub
        End Class
    End Class

    ''' <summary>
    ''' Writes one activity of a document with its revision, dated now.
    ''' </summary>
    Public Class IslAktivite
        Inherits Obredex.Doc.Aktivite

        Public Sub New(command As SqlCommand)
            MyBase.New(command)
        End Sub

        Public Sub Create(modul As Obredex.Doc.Enums.Modul, tipi As Integer, aciklama As String, kulKod As String, refNo As Integer, kod As String, okMsg As String, revNo As String)
            Yaz(modul, tipi, refNo, kod, aciklama, okMsg, kulKod, Date.Now, revNo)
        End Sub
    End Class

    Public Enum AktiviteTipi
        DiDokumanOnayBekliyor = 5
        DiDokumanOnaylandi = 6
        DiDokumanYurutuldu = 7
    End Enum

    Public Class DOCUMENT
        Public Property DOCID As Integer
        Public Property DOCNAME As String
        Public Property DOCCAPTION As String
        Public Property DOCEXTENSION As String
        Public Property DOCSIZE As Decimal
        Public Property DOCBAGID As Integer
        Public Property DOCDESCRIPTION As String
        Public Property DOCPRIVATE1 As String
        Public Property DOCPRIVATE2 As String
        Public Property DOCPRIVATE3 As String
        Public Property DOCPRIVATE4 As String
        Public Property DOCPRIVATE5 As String
        Public Property DOCPRIVATE6 As String
        Public Property DOCPRIVATE7 As String
        Public Property DOCPRIVATE8 As String
        Public Property DOCPRIVATE9 As String
        Public Property DOCPRIVATE10 As String
        Public Property REVNO As String
        Public Property REVTAR As Date
    End Class

    ''' <summary>
    ''' One user's rights on one folder (a TFOLYET row).
    ''' </summary>
    Public Class FOLYET
        Public Property FOLYETFOLID As Integer
        Public Property FOLYETKULKOD As String
        Public Property FOLYETOKUMA As Boolean
        Public Property FOLYETYAZMA As Boolean
        Public Property FOLYETSILME As Boolean
        Public Property FOLYETGORUNTULE As Boolean
        Public Property FOLYETONAYGONDER As Boolean
        Public Property FOLYETONAY As Boolean
        Public Property FOLYETARSIV As Boolean
    End Class

    Namespace Obredex.Doc

        ''' <summary>
        ''' The one writer of a TDOCAKT row. It runs its own statement on the caller's connection
        ''' and transaction, so the caller's command keeps its text and parameters.
        ''' </summary>
        Public Class Aktivite
            Private ReadOnly komut As SqlCommand

            Public Sub New(command As SqlCommand)
                komut = command
            End Sub

            Public Sub SetAktivite(modul As Enums.Modul, tipi As Integer, refNo As Integer, kod As String, aciklama As String, okMsg As String, kulKod As String, tarih As Date)
                Yaz(modul, tipi, refNo, kod, aciklama, okMsg, kulKod, tarih, Nothing)
            End Sub

            Protected Sub Yaz(modul As Enums.Modul, tipi As Integer, refNo As Integer, kod As String, aciklama As String, okMsg As String, kulKod As String, tarih As Date, revNo As String)
                Using cmd As New SqlCommand("INSERT INTO [" & ObredexCommon.Islemler.SirketName.Replace("]", "]]") & "].dbo.TDOCAKT(DOCAKTMODUL,DOCAKTTIPI,DOCAKTREFNO,DOCAKTKOD,DOCAKTACIKLAMA,DOCAKTOKMSG,DOCAKTILKKULKOD,DOCAKTTAR,DOCAKTILKTAR,DOCAKTREVNO) VALUES(@MODUL,@TIPI,@REFNO,@KOD,@ACIKLAMA,@OKMSG,@KULKOD,@TARIH,@ILKTAR,@REVNO)", komut.Connection, komut.Transaction)
                    cmd.Parameters.AddWithValue("@MODUL", CInt(modul))
                    cmd.Parameters.AddWithValue("@TIPI", tipi)
                    cmd.Parameters.AddWithValue("@REFNO", refNo)
                    cmd.Parameters.AddWithValue("@KOD", If(kod, String.Empty))
                    cmd.Parameters.AddWithValue("@ACIKLAMA", If(aciklama, String.Empty))
                    cmd.Parameters.AddWithValue("@OKMSG", If(okMsg, String.Empty))
                    cmd.Parameters.AddWithValue("@KULKOD", If(kulKod, String.Empty))
                    cmd.Parameters.AddWithValue("@TARIH", tarih)
                    cmd.Parameters.AddWithValue("@ILKTAR", Date.Now)
                    cmd.Parameters.AddWithValue("@REVNO", If(revNo, CObj(DBNull.Value)))
                    cmd.ExecuteNonQuery()
                End Using
            End Sub
        End Class

        Public Class Enums
            ''' <summary>
            ''' The module an activity belongs to: the documents are module 1, the folders 2.
            ''' </summary>
            Public Enum Modul
                Dokuman = 1
                Docs = 1
                Doc = 1
                DocFY = 1
                Dosya = 2
            End Enum

            Public Enum AktiviteType
                Ekleme = 1
                Duzeltme = 2
            End Enum

            Private Shared ReadOnly adlar As String() = {"Oluşturuldu", "Düzenleme", "Revizyon", "Görüntüleme", "Onaya Gönderildi", "Onaylandı", "Yürürlüğe Alındı", "Reddedildi", "Arşivlendi"}

            ''' <summary>
            ''' The activity types as an id/name table, the id first.
            ''' </summary>
            Public Function AktiviteTypeData() As DataTable
                Dim data As New DataTable
                data.Columns.Add("id", GetType(Integer))
                data.Columns.Add("name", GetType(String))
                For index = 0 To adlar.Length - 1
                    data.Rows.Add(index + 1, adlar(index))
                Next
                Return data
            End Function

            ''' <summary>
            ''' Stored codes may be negative; the type is the absolute value. An empty value is 0.
            ''' </summary>
            Public Shared Function NormalizeAktiviteTypeKod(value As Object) As Integer
                If value Is Nothing OrElse IsDBNull(value) Then Return 0
                Return Math.Abs(CInt(value))
            End Function
        End Class

        ''' <summary>
        ''' File helpers of the document module.
        ''' </summary>
        Public Class IO
            ''' <summary>
            ''' A small icon for the file's type, drawn from its extension, so a path that does not
            ''' exist gets one too.
            ''' </summary>
            Public Function Dosyabitmap(path As String) As Image
                Dim uzanti = System.IO.Path.GetExtension(If(path, String.Empty)).TrimStart("."c).ToUpperInvariant()
                Dim renk = If(uzanti = "PDF", Color.Firebrick, If(uzanti.StartsWith("XL") OrElse uzanti = "CSV", Color.SeaGreen, If(uzanti.StartsWith("DOC"), Color.RoyalBlue, Color.DimGray)))
                Dim resim As New Bitmap(32, 32)
                Using g = Graphics.FromImage(resim), kalem As New Pen(renk), yazi As New Font(FontFamily.GenericSansSerif, 7, FontStyle.Bold), firca As New SolidBrush(renk)
                    g.FillRectangle(Brushes.White, 5, 1, 22, 30)
                    g.DrawRectangle(kalem, 5, 1, 22, 30)
                    g.DrawString(If(uzanti.Length > 4, uzanti.Substring(0, 4), uzanti), yazi, firca, 5, 11)
                End Using
                Return resim
            End Function
        End Class
    End Namespace
End Namespace
