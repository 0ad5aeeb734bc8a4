' Shows the activity records stored in TDOCAKT for one module, reference number and code, in a
' grid. The constructor keeps those three filter values and sets up the column editors. The Load
' handler applies the saved grid layout and then calls Liste. Liste opens the shared connection,
' lets AktiviteListeKomutunuHazirla write the SQL and parameters, fills a DataTable, normalizes
' each row's activity type and binds the table. Errors while loading are shown through Msg.Hata
' instead of being raised.
Imports ObredexKaliteCommon.Obredex.Doc
Imports DevExpress.XtraBars

Public Class FrmAktiviteList
    Dim Mdl As ObredexKaliteCommon.Obredex.Doc.Enums.Modul

    Dim RefNo As Integer
    Dim Kod As String
    Dim Baglan As New SqlClient.SqlConnection(ObredexCommon.Islemler.Command.Connection.ConnectionString)
    Dim Msg As ObredexCommon.Obredex.Editors.Messages = New ObredexCommon.Obredex.Editors.Messages(ObredexCommon.Islemler.ApplicationName)
    Dim Lay As ObredexCommon.Obredex.Editors.SaveRestore = New ObredexCommon.Obredex.Editors.SaveRestore(ObredexCommon.Islemler.LayoutPath, ObredexCommon.Islemler.KulKod)
    Private Sub AktiviteListeKomutunuHazirla(ByVal komut As SqlClient.SqlCommand)
        ' Clearing first lets the same command be prepared again without duplicate parameter
        ' names.
        komut.Parameters.Clear()
        komut.Parameters.AddWithValue("@DOCAKTMODUL", CInt(Mdl))
        ' A Nothing code is sent as an empty string so that the parameter always carries a value.
        komut.Parameters.AddWithValue("@DOCAKTKOD", If(Kod, String.Empty))

        ' For the Doc module with a blank code, the list also takes activities of documents whose
        ' DOCID or DOCBAGID equals RefNo, and rows with a NULL code count as blank.
        If Mdl = Enums.Modul.Doc AndAlso If(Kod, String.Empty).Trim = "" Then
            komut.CommandText = "SELECT *" & vbLf &
" FROM " & ObredexCommon.Islemler.SirketName & "..TDOCAKT WITH(NOLOCK)" & vbLf &
" WHERE DOCAKTMODUL=@DOCAKTMODUL" & vbLf &
"   AND ISNULL(DOCAKTKOD,'')=@DOCAKTKOD" & vbLf &
"   AND (" & vbLf &
"       DOCAKTREFNO=@DOCAKTREFNO" & vbLf &
"       OR DOCAKTREFNO IN (" & vbLf &
"           SELECT T1.DOCID" & vbLf &
"           FROM " & ObredexCommon.Islemler.SirketName & "..TDOCUMENT T1 WITH(NOLOCK)" & vbLf &
"           WHERE T1.DOCID=@DOCAKTREFNO OR ISNULL(T1.DOCBAGID,0)=@DOCAKTREFNO" & vbLf &
"       )" & vbLf &
"   )" & vbLf &
" ORDER BY DOCAKTILKTAR DESC, DOCKAKTID DESC"
            komut.Parameters.AddWithValue("@DOCAKTREFNO", RefNo)
        Else
            ' Otherwise only exact matches on module, reference and code are returned, so rows
            ' with a NULL code are left out.
            komut.CommandText = "SELECT *" & vbLf &
" FROM " & ObredexCommon.Islemler.SirketName & "..TDOCAKT WITH(NOLOCK)" & vbLf &
" WHERE DOCAKTMODUL=@DOCAKTMODUL" & vbLf &
"   AND DOCAKTREFNO=@DOCAKTREFNO" & vbLf &
"   AND DOCAKTKOD=@DOCAKTKOD" & vbLf &
" ORDER BY DOCAKTILKTAR DESC, DOCKAKTID DESC"
            komut.Parameters.AddWithValue("@DOCAKTREFNO", RefNo)
        End If
    End Sub
    Sub New(ByVal _Mdl As ObredexKaliteCommon.Obredex.Doc.Enums.Modul, ByVal _RefNo As Integer, ByVal _Kod As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Kod = _Kod
        RefNo = _RefNo
        Mdl = _Mdl

        GridColumn2.ColumnEdit = New Repository.Aktiviteler
        secKullanici.DataSource = ObredexCommon.Islemler.DtKullanicilarAktif
        secKullanici.ValueMember = "KULKOD"
        secKullanici.DisplayMember = "KULADI"

    End Sub


    Private Sub FrmAktiviteList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim Grd As New ObredexCommon.Obredex.Views.Grid(GridView1, BarManagerLayout, Name & "_Liste")
            Grd.ListeAyar(50, True)
            Liste()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Public Sub Liste()

        Try
            ' Closing first keeps Open from failing if an earlier call left the connection open.
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Komut As New SqlClient.SqlCommand
            Komut.Connection = Baglan
            AktiviteListeKomutunuHazirla(Komut)
            Dim Da As New SqlClient.SqlDataAdapter(Komut)
            Dim DT As New DataTable
            Da.Fill(DT)

            Dim i As Integer
            For i = 0 To DT.Rows.Count - 1
                ' Each type code is rewritten in place through NormalizeAktiviteTypeKod before the
                ' table is bound to the grid.
                DT.Rows(i)("DOCAKTTIPI") = Enums.NormalizeAktiviteTypeKod(DT.Rows(i)("DOCAKTTIPI"))
            Next i

            GridControl1.DataSource = DT

        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try

    End Sub
End Class
