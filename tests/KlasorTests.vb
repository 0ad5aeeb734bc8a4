Imports DevExpress.XtraTreeList.Nodes

''' <summary>
''' Folder definitions (jobs F1–F7), through FrmFolderDef as the main window opens it.
''' </summary>
Public Class KlasorTests

    ''' <summary>
    ''' Clicks the menu entry and takes the newest FrmFolderDef among the MDI children, so an
    ''' earlier open copy is never returned.
    ''' </summary>
    Private Shared Function Ac(menu As FrmAnaMenuTest) As FrmFolderDef
        Return menu.Ac(Of FrmFolderDef)(menu.mnuKlasorTanimlari)
    End Function

    ''' <summary>
    ''' Searches only the node's direct children by the text in column 0; First throws when no child
    ''' has that name.
    ''' </summary>
    Private Shared Function Dugum(parent As TreeListNode, name As String) As TreeListNode
        Return parent.Nodes.Cast(Of TreeListNode)().First(Function(n) n.GetValue(0).ToString() = name)
    End Function

    ''' <summary>
    ''' Pumping after the focus change lets the form load the node into its editors before the
    ''' caller reads or edits them.
    ''' </summary>
    Private Shared Sub Sec(form As FrmFolderDef, node As TreeListNode)
        form.TreeList1.FocusedNode = node
        Pompala()
    End Sub

    ''' <summary>
    ''' "Yeni Klasör" under the node, a name, then "Kaydet" (its question answered OK); returns the
    ''' new FOLID.
    ''' </summary>
    Friend Shared Function YeniKlasor(form As FrmFolderDef, parent As TreeListNode, name As String, diyalog As Diyaloglar) As Integer
        ' The parent is focused first because the new folder is placed under the focused node.
        Sec(form, parent)
        form.BarButtonItem6.PerformClick()
        form.txtFolderName.Text = name
        ' Two OK answers are queued for the dialogs the save shows; any further dialog is accepted
        ' with OK anyway.
        diyalog.Tamam().Tamam()
        form.btnKaydet.PerformClick()
        Pompala()
        ' MAX(FOLID) picks the newest row when the same name was used before.
        Return CInt(Komut("SELECT MAX(FOLID) ID FROM SIRKET..TFOLDER WHERE FOLNAME=@N", "@N", name).Rows(0)(0))
    End Function

    ''' <summary>
    ''' The five other rights share one flag; read and write are set on their own. No pump follows
    ''' the add, so callers pump when they need the result.
    ''' </summary>
    Friend Shared Sub Yetki(form As FrmFolderDef, user As String, read As Boolean, write As Boolean, Optional others As Boolean = False)
        form.txtKullanici.EditValue = user
        form.ceOkuma.Checked = read
        form.ceYazma.Checked = write
        For Each box In {form.ceSilme, form.ceGoruntuleme, form.ceOnayaGonder, form.ceOnayla, form.ceArsiv}
            box.Checked = others
        Next
        form.BtnKullEkle.PerformClick()
    End Sub

    ''' <summary>
    ''' Saves a folder under the root, with its private field, directory and create activity, then
    ''' checks that "Kaydet &amp; Yeni" keeps the same parent.
    ''' </summary>
    <Fact>
    Public Sub YeniKlasorSatiriDiziniVeAktivitesiyleKaydedilir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form = Ac(menu)
            Dim root = form.TreeList1.Nodes(0)
            ' Column 1 of the root node holds its path, the configured document root.
            Assert.Equal(ObredexKaliteCommon.Islemler.geceliRoot, root.GetValue(1))
            Sec(form, root)
            form.BarButtonItem6.PerformClick()
            form.txtFolderName.Text = "F2 Kalite"
            form.txtOA1.Text = "Proje No"
            form.ceOA1.Checked = True
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            Dim row = Komut("SELECT * FROM SIRKET..TFOLDER WHERE FOLNAME='F2 Kalite'").Rows(0)
            Dim id = CInt(row("FOLID"))
            ' FOLPATH stores the parent's path, not the folder's own.
            Assert.Equal(root.GetValue(1), row("FOLPATH"))
            Assert.Equal("Proje No", row("FOLPRIVATE1"))
            Assert.True(CBool(row("FOLPRIFLAG1")))
            ' The folder's directory is the parent path plus its FOLID, e.g. root/17.
            Assert.True(Directory.Exists(Path.Combine(root.GetValue(1).ToString(), id.ToString())))
            ' Exactly one TDOCAKT row of type 1 under module 2 points at the new folder.
            Assert.Equal(1, Komut("SELECT COUNT(*) FROM SIRKET..TDOCAKT WHERE DOCAKTMODUL=2 AND DOCAKTREFNO=@ID AND DOCAKTTIPI=1", "@ID", id).Rows(0)(0))
            ' F1: the tree lists the new directory under the root by its TFOLDER name.
            Assert.Equal(id.ToString(), Dugum(root, "F2 Kalite").GetValue(2))
            ' "Kaydet & Yeni" starts the next folder under the same parent, not inside the one just saved.
            Dim parent = Dugum(root, "F2 Kalite")
            Sec(form, parent)
            form.BarButtonItem6.PerformClick()
            form.txtFolderName.Text = "F2 A"
            diyalog.Tamam().Tamam()
            form.btnKaydetYeni.PerformClick()
            Pompala()
            ' After the save, the path box still holds the parent's path, ready for the next
            ' folder.
            Assert.Equal(parent.GetValue(1), form.txtPath.Text)
            form.txtFolderName.Text = "F2 B"
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            ' Both children got the parent's path, so the second was not placed inside the first.
            For Each name In {"F2 A", "F2 B"}
                Assert.Equal(parent.GetValue(1), Komut("SELECT FOLPATH FROM SIRKET..TFOLDER WHERE FOLNAME=@N", "@N", name).Rows(0)(0))
            Next
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Saving with no name shows a warning that mentions "klasör adı", and the folder count stays
    ''' the same.
    ''' </summary>
    <Fact>
    Public Sub BosAdUyarirVeHicbirSeyYazmaz()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form = Ac(menu)
            Sec(form, form.TreeList1.Nodes(0))
            form.BarButtonItem6.PerformClick()
            ' Counted after "Yeni Klasör" but before the save attempt.
            Dim once = Komut("SELECT COUNT(*) FROM SIRKET..TFOLDER").Rows(0)(0)
            diyalog.Tamam().Tamam()
            form.btnKaydetYeni.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("klasör adı"))
            Assert.Equal(once, Komut("SELECT COUNT(*) FROM SIRKET..TFOLDER").Rows(0)(0))
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Renaming keeps FOLPATH and the directory where they are, and the history lists both create
    ''' and edit activities.
    ''' </summary>
    <Fact>
    Public Sub DuzenlemeYoluKorurVeGuncellemeAktivitesiYazar()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form = Ac(menu)
            Dim root = form.TreeList1.Nodes(0)
            Dim id = YeniKlasor(form, root, "F3 Eski", diyalog)
            ' A second "Kaydet" right after the first keeps the folder where it is.
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            ' Reselecting the node reloads its id and path from the saved row.
            Sec(form, Dugum(form.TreeList1.Nodes(0), "F3 Eski"))
            Assert.Equal(id.ToString(), form.txtId.Text)
            Assert.Equal(root.GetValue(1), form.txtPath.Text)
            form.txtFolderName.Text = "F3 Yeni"
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            Dim row = Komut("SELECT * FROM SIRKET..TFOLDER WHERE FOLID=@ID", "@ID", id).Rows(0)
            Assert.Equal("F3 Yeni", row("FOLNAME"))
            Assert.Equal(root.GetValue(1), row("FOLPATH"))
            ' E.g. with root /tmp/selvidor-tests/Dokumanlar and id 12, no /tmp/selvidor-tests/12
            ' may appear.
            Assert.False(Directory.Exists(Path.Combine(Path.GetDirectoryName(root.GetValue(1).ToString()), id.ToString())))
            ' F6: the folder's history lists its create and edit activities.
            Dim liste As FrmAktiviteList = Nothing
            ' The activity list opens modally, so its checks run inside the answer: a 300 ms pump
            ' lets its grid fill, types 1 and 2 must be present, and the form is then closed.
            diyalog.Cevap(Sub(f)
                              liste = DirectCast(f, FrmAktiviteList)
                              Pompala(300)
                              Dim tipler = DirectCast(liste.GridControl1.DataSource, DataTable).AsEnumerable().Select(Function(r) CInt(r("DOCAKTTIPI"))).ToList()
                              Assert.Contains(1, tipler)
                              Assert.Contains(2, tipler)
                              f.Close()
                          End Sub)
            ' PerformClick returns only after the modal list closes; a non-null liste proves the
            ' answer ran.
            form.btnAktivite.PerformClick()
            Assert.NotNull(liste)
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' Rights are saved as one row per user; a repeated add replaces the earlier row, an empty user
    ''' is refused, and a double-click reloads a row.
    ''' </summary>
    <Fact>
    Public Sub YetkilerKaydedilirGeriOkunurVeTekSatirKalir()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form = Ac(menu)
            Dim id = YeniKlasor(form, form.TreeList1.Nodes(0), "F4 Yetkili", diyalog)
            Yetki(form, "ADMIN", True, False)
            ' OK for the dialog the repeated add for the same user shows.
            diyalog.Tamam()
            Yetki(form, "ADMIN", True, True)
            Assert.Equal(1, form.GridView1.DataRowCount)
            ' No user picked: a warning and nothing added.
            form.txtKullanici.EditValue = Nothing
            form.BtnKullEkle.PerformClick()
            Pompala()
            Assert.Contains(diyalog.Gorulen, Function(t) t.Contains("Kullanıcı Seçimi"))
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            Dim rows = Komut("SELECT * FROM SIRKET..TFOLYET WHERE FOLYETFOLID=@ID", "@ID", id)
            ' A single row, holding the write right from the second add.
            Assert.Equal(1, rows.Rows.Count)
            Assert.True(CBool(rows.Rows(0)("FOLYETYAZMA")))
            ' Double-click loads the row back into the editors.
            Sec(form, Dugum(form.TreeList1.Nodes(0), "F4 Yetkili"))
            form.ceYazma.Checked = False
            form.GridView1.FocusedRowHandle = 0
            ' The handler is invoked by name through reflection, as the grid offers no way to
            ' double-click it.
            Cagir(form, "GridControl1_DoubleClick", form.GridControl1, EventArgs.Empty)
            Assert.True(form.ceYazma.Checked)
            Assert.Equal("ADMIN", form.txtKullanici.EditValue)
            menu.Close()
        End Using
    End Sub

    ''' <summary>
    ''' A child with no rows of its own shows its parent's rights, "Üstten Devral" copies them, and
    ''' deleting a copied row leaves the rest as the folder's own.
    ''' </summary>
    <Fact>
    Public Sub AltKlasorUsttenDevralirVeUsttenDevralKopyalar()
        Using diyalog As New Diyaloglar
            Dim menu = AnaMenu()
            Dim form = Ac(menu)
            Dim ust = YeniKlasor(form, form.TreeList1.Nodes(0), "F5 Ust", diyalog)
            Yetki(form, "ADMIN", True, True)
            diyalog.Tamam().Tamam()
            form.btnKaydet.PerformClick()
            Pompala()
            Dim ustDugum = Dugum(form.TreeList1.Nodes(0), "F5 Ust")
            Dim alt = YeniKlasor(form, ustDugum, "F5 Alt", diyalog)
            Sec(form, Dugum(ustDugum, "F5 Alt"))
            Assert.Equal(alt.ToString(), form.txtId.Text)
            ' The caption names the folder the rights come from.
            Assert.Equal("Kullanıcı Yetkileri — Üstten devralındı: F5 Ust", form.LayoutControlGroup2.Text)
            Assert.Equal(1, form.GridView1.DataRowCount)
            ' Inheritance is only shown: the child has no TFOLYET rows of its own.
            Assert.Equal(0, Komut("SELECT COUNT(*) FROM SIRKET..TFOLYET WHERE FOLYETFOLID=@ID", "@ID", alt).Rows(0)(0))
            ' "Üstten Devral" copies the parent's rows, and they stay inherited when saved.
            form.btnInheritPermissions.PerformClick()
            Assert.EndsWith("(Kaydet ile uygulanır)", form.LayoutControlGroup2.Text)
            Assert.Equal("ADMIN", form.GridView1.GetRowCellValue(0, "FOLYETKULKOD"))
            ' The row's delete button removes it; the rest then counts as the folder's own.
            diyalog.Tamam()
            ' The grid hosts a DataGridView; the delete column is the button column bound to no
            ' field, and its protected click handler is called through reflection with row 0.
            Dim tablo = form.GridControl1.Controls.OfType(Of DataGridView)().First()
            Dim kolon = tablo.Columns.Cast(Of DataGridViewColumn)().First(Function(c) c.DataPropertyName = "" AndAlso TypeOf c Is DataGridViewButtonColumn)
            tablo.GetType().GetMethod("OnCellContentClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(tablo, {New DataGridViewCellEventArgs(kolon.Index, 0)})
            Pompala()
            Assert.Equal(0, form.GridView1.DataRowCount)
            diyalog.Tamam()
            Yetki(form, "ADMIN", True, False)
            Assert.Equal(1, form.GridView1.DataRowCount)
            ' No dialog reported a deleted-row error when the grid was refilled.
            Assert.DoesNotContain(diyalog.Gorulen, Function(t) t.Contains("Deleted row"))
            ' F7: "Kapat" closes the form.
            form.btnVazgec.PerformClick()
            Pompala()
            Assert.True(form.IsDisposed)
            menu.Close()
        End Using
    End Sub
End Class
