' Shows and adds activity notes in the TDOCAKT table for one module, reference number and code
' given to the constructor. The constructor settles the revision, fills the lookup editors and
' loads the list, and Load then sets up the grids and calls Yeni to open a blank entry.
' AktiviteKaydet only inserts: it puts the new identity into txtId, locks the editors and reloads
' the list. A filled txtId, whether set by a save or by Eski opening a row from the list, blocks
' any further save until Yeni clears it. Every database method opens and closes the shared Baglan
' connection itself.
Imports ObredexCommon
Imports System.Data.SqlClient
Imports ObredexKaliteCommon

Public Class FrmAktivite
    ''' <summary>
    ''' Bekle reads and writes straight through to this object, and Yeni and Eski make their field
    ''' changes inside the scope returned by its TakibiDurdur.
    ''' </summary>
    Private ReadOnly kayitTakibi As New KayitDegisiklikTakibi(Me)

    Public Property Bekle As Boolean
        Get
            Return kayitTakibi.Bekle
        End Get
        Set(value As Boolean)
            kayitTakibi.Bekle = value
        End Set
    End Property

    ''' <summary>
    ''' One connection serves the whole form; each method closes it if it is open, opens it again,
    ''' and closes it when done.
    ''' </summary>
    Private Baglan As New SqlConnection(Islemler.Command.Connection.ConnectionString)
    Private Mdl As ObredexKaliteCommon.Obredex.Doc.Enums.Modul
    Private Msg As New ObredexCommon.Obredex.Editors.Messages(Islemler.ApplicationName)
    Private ReadOnly Lay As New ObredexCommon.Obredex.Editors.SaveRestore(Islemler.LayoutPath, Islemler.KulKod)
    Private RefNo As Integer = 0
    Private Kod As String = ""
    ''' <summary>
    ''' Starts at "0001" and may be replaced by the constructor; it is written to DOCAKTREVNO on
    ''' every insert.
    ''' </summary>
    Private revision As String = "0001"
    ''' <summary>
    ''' Clears the parameters and sets one of two queries, both newest first. For Docs with a blank
    ''' Kod it matches notes on RefNo and on every document linked to it. With RefNo 10, a TDOCUMENT
    ''' row with DOCID 11 and DOCBAGID 10 also brings in notes whose DOCAKTREFNO is 11. Every other
    ''' case matches module, RefNo and Kod exactly.
    ''' </summary>
    Private Sub AktiviteListeKomutunuHazirla(ByVal komut As SqlCommand)
        komut.Parameters.Clear()
        komut.Parameters.AddWithValue("@DOCAKTMODUL", CInt(Mdl))
        ' A Nothing Kod is sent as an empty string, so the parameter is never null.
        komut.Parameters.AddWithValue("@DOCAKTKOD", If(Kod, String.Empty))
        If Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs AndAlso If(Kod, String.Empty).Trim = "" Then
            komut.CommandText =
                "SELECT *" & vbCrLf &
                " FROM " & Islemler.SirketName & "..TDOCAKT WITH(NOLOCK)" & vbCrLf &
                " WHERE DOCAKTMODUL=@DOCAKTMODUL" & vbCrLf &
                "" & vbCrLf &
                "   AND (" & vbCrLf &
                "       DOCAKTREFNO=@DOCAKTREFNO" & vbCrLf &
                "       OR DOCAKTREFNO IN (" & vbCrLf &
                "           SELECT T1.DOCID" & vbCrLf &
                "           FROM " & Islemler.SirketName & "..TDOCUMENT T1 WITH(NOLOCK)" & vbCrLf &
                "           WHERE T1.DOCID=@DOCAKTREFNO OR ISNULL(T1.DOCBAGID,0)=@DOCAKTREFNO" & vbCrLf &
                "       )" & vbCrLf &
                "   )" & vbCrLf &
                " ORDER BY DOCAKTILKTAR DESC, DOCKAKTID DESC"
            komut.Parameters.AddWithValue("@DOCAKTREFNO", RefNo)
            ' Leaves here so the exact-match query below does not overwrite the Docs query.
            Exit Sub
        End If
        komut.CommandText =
            "SELECT *" & vbCrLf &
            " FROM " & Islemler.SirketName & "..TDOCAKT WITH(NOLOCK)" & vbCrLf &
            " WHERE DOCAKTMODUL=@DOCAKTMODUL" & vbCrLf &
            "   AND DOCAKTREFNO=@DOCAKTREFNO" & vbCrLf &
            "   AND DOCAKTKOD=@DOCAKTKOD" & vbCrLf &
            " ORDER BY DOCAKTILKTAR DESC, DOCKAKTID DESC"
        komut.Parameters.AddWithValue("@DOCAKTREFNO", RefNo)
    End Sub

    ''' <summary>
    ''' RefNo and Kod are stored just before Liste because the list query reads them; moving Liste
    ''' above those assignments would query with 0 and an empty code.
    ''' </summary>
    Public Sub New(ByVal _mdl As ObredexKaliteCommon.Obredex.Doc.Enums.Modul, ByVal _RefNo As Integer, ByVal _Kod As String, Optional ByVal _revision As String = Nothing)
        InitializeComponent()
        Mdl = _mdl
        ' A null or blank revision argument falls back to "0001".
        revision = If(String.IsNullOrWhiteSpace(_revision), "0001", _revision)
        ' When no revision is passed for Docs, REVNO from the first row of Versions is used, and
        ' "0001" stays if that table has no rows.
        If Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs AndAlso String.IsNullOrWhiteSpace(_revision) Then
            Dim revisionData As DataTable = New DokumanIzlenebilirlik(Baglan.ConnectionString).Versions(_RefNo, False)
            If revisionData.Rows.Count > 0 Then
                revision = revisionData.Rows(0)("REVNO").ToString
            End If
        End If
        Dim FilterData As New DataTable
        FilterData.Columns.Add("id", GetType(Integer))
        FilterData.Columns.Add("name", GetType(String))
        Dim aktiviteTipleri As DataTable = New ObredexKaliteCommon.Obredex.Doc.Enums().AktiviteTypeData()
        For cx As Integer = 0 To aktiviteTipleri.Rows.Count - 1
            ' For Docs the type dropdown keeps only the type with id 2, which Yeni preselects and
            ' AktiviteKaydet stores; other modules get every type.
            If Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs AndAlso CInt(aktiviteTipleri(cx)(0)) <> 2 Then
                Continue For
            End If
            FilterData.Rows.Add(aktiviteTipleri(cx)(0), aktiviteTipleri(cx)(1))
        Next
        txtAktiviteTipi.Properties.DataSource = FilterData
        txtAktiviteTipi.Properties.ValueMember = "id"
        txtAktiviteTipi.Properties.DisplayMember = "name"
        txtAktiviteTipi.Properties.NullText = "Lütfen aktivite tipi seçiniz..."
        ' The adder, related-user and grid user editors all share the active user table, with
        ' KULKOD as the value and KULADI shown.
        txtEkleyen.Properties.DataSource = Islemler.DtKullanicilarAktif
        txtIlgili.Properties.DataSource = txtEkleyen.Properties.DataSource
        txtEkleyen.Properties.ValueMember = "KULKOD"
        txtEkleyen.Properties.DisplayMember = "KULADI"
        txtIlgili.Properties.ValueMember = txtEkleyen.Properties.ValueMember
        txtIlgili.Properties.DisplayMember = txtEkleyen.Properties.DisplayMember
        secKulKod.DataSource = txtEkleyen.Properties.DataSource
        secKulKod.ValueMember = txtEkleyen.Properties.ValueMember
        secKulKod.DisplayMember = txtEkleyen.Properties.DisplayMember
        GridColumn7.ColumnEdit = secKulKod
        GridColumn5.ColumnEdit = New Repository.Aktiviteler
        RefNo = _RefNo
        Kod = _Kod
        Liste()
    End Sub

    ''' <summary>
    ''' Resets the form to a blank, editable entry dated now, with the current user as adder. For
    ''' Docs the type is fixed at 2 and read-only.
    ''' </summary>
    Public Sub Yeni()
        Using kayitTakibi.TakibiDurdur()
            Try
                Bekle = True
                txtTarih.EditValue = Now
                txtAciklama.Text = ""
                txtAktiviteTipi.EditValue = If(Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs, CObj(2), Nothing)
                txtTarih.Properties.ReadOnly = False
                txtAciklama.Properties.ReadOnly = False
                txtAktiviteTipi.Properties.ReadOnly = Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs
                txtIlgili.Properties.ReadOnly = False
                txtIlgili.EditValue = Nothing
                txtEkleyen.EditValue = Islemler.KulKod
                txtEkleyenTarih.EditValue = Date.Now
                ' Clearing txtId is what lets AktiviteKaydet accept the next save.
                txtId.Text = ""
                BarButtonItem1.Enabled = True
                BarButtonItem4.Enabled = True
                Bekle = False
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Using
    End Sub

    Private Sub Liste()
        Try
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            AktiviteListeKomutunuHazirla(Cmd)
            Dim Da As New SqlDataAdapter(Cmd)
            Dim Tbl As New DataTable
            Da.Fill(Tbl)
            ' Each row's DOCAKTTIPI is normalized with the same call Eski uses, before the table
            ' is bound to the grid.
            For i As Integer = 0 To Tbl.Rows.Count - 1
                Tbl.Rows(i)("DOCAKTTIPI") = ObredexKaliteCommon.Obredex.Doc.Enums.NormalizeAktiviteTypeKod(Tbl.Rows(i)("DOCAKTTIPI"))
            Next
            GridControl2.DataSource = Tbl
            DokumanIzlenebilirlik.DescribeActivities(Tbl)
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Sub

    Private Function AktiviteKaydet() As Boolean
        Try
            ' A filled id means the form shows a saved or opened note, so the save is refused;
            ' notes are only ever inserted, never updated.
            If Not String.IsNullOrWhiteSpace(txtId.Text) Then
                Msg.Mesaj("Geçmiş aktiviteler değiştirilemez. Yeni bir not ekleyiniz.", True)
                Return False
            End If
            If txtAktiviteTipi.EditValue Is Nothing OrElse txtAktiviteTipi.EditValue.ToString.Trim = "" Then
                Msg.Mesaj("Lütfen aktivite tipi seçiniz.", True)
                txtAktiviteTipi.Focus()
                Return False
            End If
            If txtAciklama.Text.Trim = "" Then
                Msg.Mesaj("Lütfen aktivite notu giriniz.", True)
                txtAciklama.Focus()
                Return False
            End If
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Baglan.Open()
            Dim Cmd As New SqlCommand
            Cmd.Connection = Baglan
            Dim Id As Integer = If(txtId.Text.Trim = "", 0, CInt(txtId.Text.Trim))
            ' Uses the current time when no date is chosen, and only the date part is stored.
            Dim Tarih As Date = If(txtTarih.EditValue Is Nothing, Date.Now, CDate(txtTarih.EditValue))
            Dim EkleyenKullaniciKodu As String = Islemler.KulKod
            ' The insert time is always the moment of saving, whatever the date field holds.
            Dim EkleyenTarihi As Date = Date.Now
            ' The trailing SELECT returns the new row's identity through ExecuteScalar.
            Cmd.CommandText = "INSERT INTO " & Islemler.SirketName & "..TDOCAKT(DOCAKTMODUL,DOCAKTREFNO,DOCAKTKOD,DOCAKTTAR,DOCAKTTIPI,DOCAKTACIKLAMA,DOCAKTOKMSG,DOCAKTILKKULKOD,DOCAKTILKTAR,DOCAKTREVNO)" & vbCrLf &
                              "VALUES(@DOCAKTMODUL,@DOCAKTREFNO,@DOCAKTKOD,@DOCAKTTAR,@DOCAKTTIPI,@DOCAKTACIKLAMA,@DOCAKTOKMSG,@DOCAKTILKKULKOD,@DOCAKTILKTAR,@DOCAKTREVNO);" & vbCrLf &
                              "SELECT CAST(SCOPE_IDENTITY() AS INT)"
            Cmd.Parameters.AddWithValue("@DOCAKTMODUL", CInt(Mdl))
            Cmd.Parameters.AddWithValue("@DOCAKTREFNO", RefNo)
            ' Docs notes with a blank Kod are stored under the fixed code DOC_NOTE, others under
            ' Kod, which the list filters on.
            Cmd.Parameters.AddWithValue("@DOCAKTKOD", If(Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs AndAlso If(Kod, String.Empty).Trim = "", "DOC_NOTE", If(Kod, String.Empty)))
            Cmd.Parameters.AddWithValue("@DOCAKTTAR", Tarih.Date)
            ' Docs always store type 2, whatever the dropdown shows; other modules need a value
            ' that converts to Integer.
            Cmd.Parameters.AddWithValue("@DOCAKTTIPI", If(Mdl = ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Docs, 2, CInt(txtAktiviteTipi.EditValue)))
            Cmd.Parameters.AddWithValue("@DOCAKTACIKLAMA", txtAciklama.Text.Trim)
            ' The trimmed note text goes into both DOCAKTACIKLAMA and DOCAKTOKMSG.
            Cmd.Parameters.AddWithValue("@DOCAKTOKMSG", txtAciklama.Text.Trim)
            Cmd.Parameters.AddWithValue("@DOCAKTILKKULKOD", EkleyenKullaniciKodu)
            Cmd.Parameters.AddWithValue("@DOCAKTILKTAR", EkleyenTarihi)
            Cmd.Parameters.AddWithValue("@DOCAKTREVNO", revision)
            ' Putting the new id in txtId makes a second click on save fail the check at the top.
            txtId.Text = Cmd.ExecuteScalar.ToString
            BarButtonItem1.Enabled = False
            BarButtonItem4.Enabled = False
            txtTarih.Properties.ReadOnly = True
            txtAciklama.Properties.ReadOnly = True
            txtAktiviteTipi.Properties.ReadOnly = True
            txtIlgili.Properties.ReadOnly = True
            ' Liste reopens and closes Baglan on its own, so the Finally below finds it already
            ' closed.
            Liste()
            Bekle = False
            Msg.Mesaj(Msg.Saved, False)
            Return True
        Catch ex As Exception
            Msg.Hata(ex)
            Return False
        Finally
            If Baglan.State = ConnectionState.Open Then Baglan.Close()
        End Try
    End Function

    ''' <summary>
    ''' Shows one stored note read-only. If the id has no row, the reader is closed and the fields
    ''' stay as they were.
    ''' </summary>
    Public Sub Eski(ByVal Id As Integer)
        Using kayitTakibi.TakibiDurdur()
            Try
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
                Baglan.Open()
                Dim Cmd As New SqlCommand
                Cmd.Connection = Baglan
                Cmd.CommandText = "SELECT * FROM " & Islemler.SirketName & "..TDOCAKT WHERE DOCKAKTID=@DOCKAKTID"
                Cmd.Parameters.AddWithValue("@DOCKAKTID", Id)
                Dim Dr As SqlDataReader = Cmd.ExecuteReader
                If Dr.Read Then
                    txtTarih.EditValue = CDate(Dr("DOCAKTTAR"))
                    txtAciklama.Text = Dr("DOCAKTACIKLAMA").ToString.Trim
                    txtAktiviteTipi.EditValue = ObredexKaliteCommon.Obredex.Doc.Enums.NormalizeAktiviteTypeKod(Dr("DOCAKTTIPI"))
                    ' The related-user field is not stored with the note, so it is cleared.
                    txtIlgili.EditValue = Nothing
                    txtEkleyen.EditValue = Dr("DOCAKTILKKULKOD").ToString.Trim
                    txtEkleyenTarih.EditValue = CDate(Dr("DOCAKTILKTAR"))
                    ' Setting txtId here blocks saving this opened note.
                    txtId.Text = CStr(Id)
                    BarButtonItem1.Enabled = False
                    BarButtonItem4.Enabled = False
                    txtTarih.Properties.ReadOnly = True
                    txtAciklama.Properties.ReadOnly = True
                    txtAktiviteTipi.Properties.ReadOnly = True
                    txtIlgili.Properties.ReadOnly = True
                    Bekle = False
                    Dr.Close()
                Else
                    Dr.Close()
                End If
                If Baglan.State = ConnectionState.Open Then Baglan.Close()
            Catch ex As Exception
                Msg.Hata(ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The constructor has already loaded the list, so Load only sets grid layouts under keys built
    ''' from the form name, limits the note to 200 characters and starts a blank entry.
    ''' </summary>
    Private Sub FrmAktivite_Load(sender As Object, e As EventArgs) Handles Me.Load
        Try
            Dim GridIlgili As New ObredexCommon.Obredex.Views.Grid(GridView1, Bar1, Me.Name & "_Ilgili")
            GridIlgili.ListeAyar(50, True)
            Dim GridAktiviteListesi As New ObredexCommon.Obredex.Views.Grid(GridView2, Bar1, Me.Name & "_AktiviteListesi")
            GridAktiviteListesi.ListeAyar(50, True)
            txtAciklama.Properties.MaxLength = 200
            txtEkleyen.Properties.ReadOnly = True
            txtEkleyenTarih.Properties.ReadOnly = True
            txtId.Properties.ReadOnly = True
            Yeni()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem3_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem3.ItemClick
        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem1_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem1.ItemClick
        AktiviteKaydet()
    End Sub

    Private Sub BarButtonItem4_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem4.ItemClick
        ' Resets only after a successful save, so input that fails validation or the insert stays
        ' on screen.
        If AktiviteKaydet() Then Yeni()
    End Sub

    Private Sub BarButtonItem2_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem2.ItemClick
        Yeni()
    End Sub

    Private Sub GridView2_DoubleClick(sender As Object, e As EventArgs) Handles GridView2.DoubleClick
        Try
            ' A negative handle means no data row is focused, so there is no DOCKAKTID to read.
            If GridView2.FocusedRowHandle < 0 Then Exit Sub
            Eski(CInt(GridView2.GetFocusedRowCellValue("DOCKAKTID")))
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub
End Class
