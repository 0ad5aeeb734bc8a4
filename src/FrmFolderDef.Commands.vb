' Drives the folder definition form: picking a tree node fills the name and path, loads subfolders
' and then loads that folder's record and permissions through EskiKlasor. EskiKlasor reads the
' TFOLDER row into the fields, fills the shared Dt with the folder's TFOLYET permission rows, and
' asks KlasorYetkiMiras where permissions come from, showing inherited rows when the folder has
' none of its own. Node columns are read by position: 0 is the name, 1 the path, 2 the folder id,
' with 0 or less meaning no saved record. The delete and inherit commands only change Dt, the
' title and the flags _Node, Bekle and inheritPermissionSave. The saves go through KlasorKaydet
' after a confirmation.
Imports DevExpress.XtraTreeList.Nodes
Imports System.Data.SqlClient
Imports DevExpress.XtraEditors.Controls
Imports ObredexCommon.Obredex.Editors
Imports ObredexKaliteCommon

Partial Public Class FrmFolderDef
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' For a saved folder (id above 0) the path box shows the node path's parent, so C:\root\A with
    ''' id 5 shows C:\root; a path with no parent is shown as it is. EskiKlasor, called last, sets
    ''' the path box again by its own rules.
    ''' </summary>
    Private Sub TreeList1_FocusedNodeChanged(sender As Object, e As DevExpress.XtraTreeList.FocusedNodeChangedEventArgs) Handles TreeList1.FocusedNodeChanged
        Try
            _Node = e.Node
            ' _Node is already set to Nothing here, so later commands see no selection.
            If _Node Is Nothing Then Exit Sub

            txtName.Text = _Node.GetValue(0).ToString.Trim
            Dim Path As String = _Node.GetValue(1).ToString

            If CInt(_Node.GetValue(2)) > 0 Then
                Dim ustKlasor As IO.DirectoryInfo = IO.Directory.GetParent(Path)
                txtPath.Text = If(ustKlasor Is Nothing, Path, ustKlasor.FullName)
            Else
                txtPath.Text = Path
            End If

            AltKlasorleriYukle(e.Node)
            EskiKlasor(CInt(_Node.GetValue(2)))

        Catch x As Exception
            Msg.Hata(x)
        End Try

    End Sub

    Private Sub TreeList1_BeforeExpand(sender As Object, e As DevExpress.XtraTreeList.BeforeExpandEventArgs) Handles TreeList1.BeforeExpand


    End Sub

    ''' <summary>
    ''' The Boolean that KlasorKaydet returns is ignored here; only the save-and-new command acts on
    ''' it.
    ''' </summary>
    Private Sub btnKaydet_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydet.ItemClick
        Try

            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then
                KlasorKaydet()
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    Private Sub btnVazgec_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnVazgec.ItemClick

        Try
            Me.Close()
        Catch ex As Exception
            Msg.Hata(ex)

        End Try
    End Sub

    ''' <summary>
    ''' A negative row handle means no data row is focused, so nothing is copied. The first four
    ''' flags go through CBool on trimmed text and must read as True, False or a number, or the copy
    ''' stops in the handler with only some boxes set.
    ''' </summary>
    Private Sub GridControl1_DoubleClick(sender As Object, e As EventArgs) Handles GridControl1.DoubleClick
        Try
            If Not GridView1.FocusedRowHandle < 0 Then
                ceOkuma.Checked = CBool(GridView1.GetFocusedRowCellValue("FOLYETOKUMA").ToString.Trim)
                ceSilme.Checked = CBool(GridView1.GetFocusedRowCellValue("FOLYETSILME").ToString.Trim)
                ceGoruntuleme.Checked = CBool(GridView1.GetFocusedRowCellValue("FOLYETGORUNTULE").ToString.Trim)
                ceYazma.Checked = CBool(GridView1.GetFocusedRowCellValue("FOLYETYAZMA").ToString.Trim)
                ceOnayaGonder.Checked = BoolDegeri(GridView1.GetFocusedRowCellValue("FOLYETONAYGONDER"))
                ceOnayla.Checked = BoolDegeri(GridView1.GetFocusedRowCellValue("FOLYETONAY"))
                ceArsiv.Checked = BoolDegeri(GridView1.GetFocusedRowCellValue("FOLYETARSIV"))
                txtKullanici.EditValue = GridView1.GetFocusedRowCellValue("FOLYETKULKOD").ToString
            End If

        Catch ex As Exception
            Msg.Hata(ex)
        End Try

    End Sub

    ''' <summary>
    ''' The object from TakibiDurdur is held for the whole load and disposed at its end, even when
    ''' an error is caught.
    ''' </summary>
    Public Sub EskiKlasor(FolderId As Integer)
        Using kayitTakibi.TakibiDurdur()
            Dim DRD As SqlDataReader = Nothing
            Try
                ' An id of 0 or less has no record, so the form is cleared and the node's own path
                ' and name are shown, or the root folder and an empty name with no node.
                If FolderId <= 0 Then
                    FormuTemizle()
                    txtPath.Text = If(_Node Is Nothing, ObredexKaliteCommon.Islemler.geceliRoot, _Node.GetValue(1).ToString)
                    txtName.Text = If(_Node Is Nothing, "", _Node.GetValue(0).ToString)
                Else
                    BaglantiAc()
                    Dim Komut As New SqlCommand()
                    Komut.Connection = Baglan
                    ' The database name from SirketName is placed into the text, while the folder
                    ' id travels as a parameter.
                    Komut.CommandText = String.Format("SELECT * FROM {0}..TFOLDER WHERE FOLID = @FOLID", ObredexCommon.Islemler.SirketName)
                    Komut.Parameters.AddWithValue("@FOLID", FolderId)
                    DRD = Komut.ExecuteReader
                    If DRD.Read Then
                        txtFolderName.Text = DRD("FOLNAME").ToString.Trim
                        txtId.Text = FolderId
                        ' The folder lives inside the parent of its node path, so that parent is
                        ' shown. With no node the parent of the root is used, and the root itself
                        ' only when GetParent finds no parent.
                        Dim Path As String = If(_Node Is Nothing, ObredexKaliteCommon.Islemler.geceliRoot, _Node.GetValue(1).ToString)
                        Dim ustKlasor As IO.DirectoryInfo = IO.Directory.GetParent(Path)
                        txtPath.Text = If(ustKlasor Is Nothing, ObredexKaliteCommon.Islemler.geceliRoot, ustKlasor.FullName)
                        txtOA1.Text = DRD("FOLPRIVATE1").ToString.Trim
                        txtOA2.Text = DRD("FOLPRIVATE2").ToString.Trim
                        txtOA3.Text = DRD("FOLPRIVATE3").ToString.Trim
                        txtOA4.Text = DRD("FOLPRIVATE4").ToString.Trim
                        txtOA5.Text = DRD("FOLPRIVATE5").ToString.Trim
                        txtOA6.Text = DRD("FOLPRIVATE6").ToString.Trim
                        txtOA7.Text = DRD("FOLPRIVATE7").ToString.Trim
                        txtOA8.Text = DRD("FOLPRIVATE8").ToString.Trim
                        txtOA9.Text = DRD("FOLPRIVATE9").ToString.Trim
                        txtOA10.Text = DRD("FOLPRIVATE10").ToString.Trim
                        ' Each flag must hold text CBool accepts, such as True, False or a number.
                        ' Anything else ends the load in the handler below, which closes the reader.
                        ceOA1.Checked = CBool(DRD("FOLPRIFLAG1").ToString.Trim)
                        ceOA2.Checked = CBool(DRD("FOLPRIFLAG2").ToString.Trim)
                        ceOA3.Checked = CBool(DRD("FOLPRIFLAG3").ToString.Trim)
                        ceOA4.Checked = CBool(DRD("FOLPRIFLAG4").ToString.Trim)
                        ceOA5.Checked = CBool(DRD("FOLPRIFLAG5").ToString.Trim)
                        ceOA6.Checked = CBool(DRD("FOLPRIFLAG6").ToString.Trim)
                        ceOA7.Checked = CBool(DRD("FOLPRIFLAG7").ToString.Trim)
                        ceOA8.Checked = CBool(DRD("FOLPRIFLAG8").ToString.Trim)
                        ceOA9.Checked = CBool(DRD("FOLPRIFLAG9").ToString.Trim)
                        ceOA10.Checked = CBool(DRD("FOLPRIFLAG10").ToString.Trim)


                        ' The reader must be closed before the same command and connection run the
                        ' adapter. The parameters are cleared because @FOLID is added again below
                        ' and would otherwise be present twice.
                        DRD.Close()
                        Komut.Parameters.Clear()
                        ' ISNULL turns missing flags into 0, so the grid and the CBool calls in
                        ' the double-click handler get numbers instead of nulls.
                        Komut.CommandText = String.Format("SELECT FOLYETKULKOD, ISNULL(FOLYETOKUMA, 0) AS FOLYETOKUMA, ISNULL(FOLYETYAZMA, 0) AS FOLYETYAZMA, ISNULL(FOLYETSILME, 0) AS FOLYETSILME, ISNULL(FOLYETGORUNTULE, 0) AS FOLYETGORUNTULE, ISNULL(FOLYETONAYGONDER, 0) AS FOLYETONAYGONDER, ISNULL(FOLYETONAY, 0) AS FOLYETONAY, ISNULL(FOLYETARSIV, 0) AS FOLYETARSIV FROM {0}..TFOLYET WHERE FOLYETFOLID = @FOLID", ObredexCommon.Islemler.SirketName)
                        Komut.Parameters.AddWithValue("@FOLID", FolderId)

                        ' Fill adds to the rows already in Dt, so clearing first keeps the
                        ' previous folder's rows out.
                        Dt.Rows.Clear()
                        Dim da As New SqlDataAdapter(Komut)
                        da.Fill(Dt)

                        ' SourceId gives the folder whose permissions apply. When it differs from
                        ' FolderId the permissions count as inherited. For example, folder 7 with
                        ' no rows of its own whose source is 3 gets the flag set, folder 3's rows
                        ' in the grid and a title naming folder 3.
                        Dim InheritanceService As New KlasorYetkiMiras(Baglan.ConnectionString, ObredexCommon.Islemler.SirketName)
                        Dim PermissionSourceId = InheritanceService.SourceId(FolderId)
                        inheritPermissionSave = (PermissionSourceId <> FolderId)

                        ' Inherited rows are shown only when the folder has no rows of its own.
                        If Dt.Rows.Count = 0 AndAlso PermissionSourceId > 0 Then
                            ShowInheritedPermissions(InheritanceService, PermissionSourceId)
                        End If

                        If PermissionSourceId = FolderId Then
                            LayoutControlGroup2.Text = "Kullanıcı Yetkileri — Bu klasöre özel"
                        End If

                        If PermissionSourceId = 0 Then
                            LayoutControlGroup2.Text = "Kullanıcı Yetkileri — Üst klasörlerde yetki tanımı yok"
                        End If

                        ' The inherit command is offered only when the folder has a parent.
                        btnInheritPermissions.Enabled = (InheritanceService.ParentId(FolderId) > 0)
                        ' Bekle is cleared after a complete load. The delete and inherit commands
                        ' set it again.
                        Bekle = False
                    Else

                        ' When no row matches, the fields keep whatever they showed before,
                        ' because the form is not cleared on this path.
                        DRD.Close()
                    End If
                End If


            Catch ex As Exception
                ' The reader may still be open if a CBool above failed, so it is closed here.
                If DRD IsNot Nothing Then DRD.Close()
                Msg.Hata(ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Unlike EskiKlasor, the node's own path is used, not its parent, because the new folder is
    ''' created inside the selected node.
    ''' </summary>
    Public Sub YeniKlasor()
        Try
            FormuTemizle()
            txtPath.Text = If(_Node Is Nothing, ObredexKaliteCommon.Islemler.geceliRoot, _Node.GetValue(1).ToString)
            txtFolderName.Focus()

        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub BarButtonItem6_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles BarButtonItem6.ItemClick
        Try
            YeniKlasor()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After the confirmation, the grid's permissions become the folder's own: the inheritance flag
    ''' is dropped and the title says the change is applied on save.
    ''' </summary>
    Private Sub btnDelete_ButtonClick(sender As Object, e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles btnDelete.ButtonClick
        Try
            If Msg.Sor("Seçili Satırı Silmek İstediğinizden Emin misiniz ...", True) = DialogResult.OK Then
                Bekle = True
                inheritPermissionSave = False
                LayoutControlGroup2.Text = "Kullanıcı Yetkileri — Bu klasöre özel (Kaydet ile uygulanır)"
                GridView1.DeleteRow(GridView1.FocusedRowHandle)
                Bekle = True
            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Each row is copied column by column using Dt's column names, so the service's table must
    ''' contain every column of Dt. A missing column throws partway through, leaving Dt partly
    ''' filled.
    ''' </summary>
    Private Sub ShowInheritedPermissions(service As KlasorYetkiMiras, sourceId As Integer)
        Dt.Rows.Clear()
        For Each row As DataRow In service.PermissionRows(sourceId).Rows
            Dim NewRow As DataRow = Dt.NewRow
            For Each Col As DataColumn In Dt.Columns
                NewRow(Col.ColumnName) = row(Col.ColumnName)
            Next
            Dt.Rows.Add(NewRow)
        Next

        LayoutControlGroup2.Text = If(sourceId > 0, "Kullanıcı Yetkileri — Üstten devralındı: " & service.FolderName(sourceId), "Kullanıcı Yetkileri — Üst klasörlerde yetki tanımı yok")
    End Sub

    ''' <summary>
    ''' The id must parse to a positive number and the folder must have a parent. The rows shown are
    ''' those of the parent's source, replacing any own rows. For example, folder 7 under folder 3
    ''' whose source is 1 gets folder 1's rows. The title gains a note that saving applies the
    ''' change.
    ''' </summary>
    Private Sub btnInheritPermissions_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnInheritPermissions.ItemClick
        Try
            Dim FolId As Integer
            If Not Integer.TryParse(txtId.Text, FolId) OrElse FolId <= 0 Then Exit Sub

            Dim InheritanceService As New KlasorYetkiMiras(Baglan.ConnectionString, ObredexCommon.Islemler.SirketName)
            Dim ParentId = InheritanceService.ParentId(FolId)
            If ParentId <= 0 Then Exit Sub

            Dim PermissionSourceId = InheritanceService.SourceId(ParentId)
            ShowInheritedPermissions(InheritanceService, PermissionSourceId)
            inheritPermissionSave = True
            Bekle = True
            LayoutControlGroup2.Text &= " (Kaydet ile uygulanır)"
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    ''' <summary>
    ''' CInt below throws on text that is not a number, and the handler reports it.
    ''' </summary>
    Private Sub btnAktivite_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnAktivite.ItemClick
        Try
            If txtId.Text.Trim = "" Then
                Msg.Mesaj("Önce kayıtlı bir klasör seçiniz ...", True)
                Exit Sub

            End If

            Dim Frm As New FrmAktiviteList(ObredexKaliteCommon.Obredex.Doc.Enums.Modul.Dosya, CInt(txtId.Text.Trim), "")
            Frm.ShowDialog()
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

    Private Sub btnKaydetYeni_ItemClick(sender As Object, e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnKaydetYeni.ItemClick
        Try

            If Msg.Sor(Msg.AskSave, False) = DialogResult.OK Then
                ' The form is cleared for a new folder only when the save reports success. The next
                ' folder goes where this one went, so the node selected before the save is focused again.
                Dim UstNode As TreeListNode = _Node
                If KlasorKaydet() Then
                    ' If the focus actually changes, FocusedNodeChanged runs and loads that node
                    ' before YeniKlasor clears the form again using the _Node it set.
                    If UstNode IsNot Nothing Then TreeList1.FocusedNode = UstNode
                    YeniKlasor()
                End If

            End If
        Catch ex As Exception
            Msg.Hata(ex)
        End Try
    End Sub

End Class
