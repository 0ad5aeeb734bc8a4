' Builds a document explorer tree from folder nodes and the document catalogue, filtered by a
' search text and a file kind, and fills the middle grid and the traceability panel (identity,
' review, links, distribution) for the current document family. RefreshExplorer records the filter
' in explorerText and explorerKind and fetches the catalogue once into explorerDocuments. It then
' fills the tree recursively through PopulateExplorer and restores focus to the folder that was
' selected before. LoadCatalogue reuses the same filter fields and catalogueMode, so the grid
' lists the same documents as the tree. The view menu sets catalogueMode, and every database call
' goes through the lazily created Trace store.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Base
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports ObredexCommon
Imports ObredexKaliteCommon
Imports ObredexKaliteCommon.Obredex.Doc
Imports ObredexForms
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraBars

Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

#Region "Doküman Gezgini"
    ''' <summary>
    ''' Builds the name "document" plus the extension, so the icon depends on the extension alone;
    ''' for example ".pdf" becomes "document.pdf".
    ''' </summary>
    Friend Shared Function ExplorerFileTypeIcon(extension As String) As System.Drawing.Bitmap
        ' A file that is not there gets the icon of its type, drawn from the extension.
        Return CType(New ObredexKaliteCommon.Obredex.Doc.IO().Dosyabitmap("document" & extension), System.Drawing.Bitmap)
    End Function

    ''' <summary>
    ''' Keeps one image per normalized extension: the first call for an extension adds an image to
    ''' ImageCollection1, and every later call returns the cached index from explorerIcons. The
    ''' first document seen for an extension therefore decides the icon shown for all of them.
    ''' </summary>
    Private Function ExplorerFileIconIndex(extension As String, filePath As String) As Integer
        Dim key = extension.Trim.ToLowerInvariant
        ' Odd extensions collapse to the empty key, so they share one cache slot: " .PDF" becomes
        ' ".pdf", but "pdf" (no dot), anything over 64 characters, or anything with invalid file
        ' name characters becomes "".
        If key.Length > 64 OrElse (Not key = "" AndAlso Not key.StartsWith(".")) OrElse key.IndexOfAny(Path.GetInvalidFileNameChars) >= 0 Then key = ""
        Dim imageIndex As Integer
        If explorerIcons.TryGetValue(key, imageIndex) Then Return imageIndex
        ' The index is the count before the add, so it points at the image appended two lines
        ' below.
        imageIndex = ImageCollection1.Images.Count
        Dim image As Image
        If File.Exists(filePath) Then image = New ObredexKaliteCommon.Obredex.Doc.IO().Dosyabitmap(filePath) Else image = ExplorerFileTypeIcon(key)
        ImageCollection1.Images.Add(image)
        explorerIcons.Add(key, imageIndex)
        Return imageIndex
    End Function

    ''' <summary>
    ''' Tests one catalogue row against the explorer filter. It is shared by the tree build and the
    ''' grid load so both apply identical rules.
    ''' </summary>
    Friend Shared Function ExplorerDocumentMatches(row As DataRow, query As String, kind As Integer) As Boolean
        Dim extension = row("DOCEXTENSION").ToString.Trim.ToLowerInvariant
        ' AndAlso binds tighter than OrElse. Kind 1 keeps only ".pdf", kind 2 keeps only
        ' spreadsheet and CSV extensions, and any other kind lets every extension through.
        If kind = 1 AndAlso Not extension = ".pdf" OrElse kind = 2 AndAlso Not {".xls", ".xlsx", ".xlsm", ".xlsb", ".xlt", ".xltx", ".xltm", ".csv"}.Contains(extension) Then Return False

        ' An empty or all-space query yields no tokens, and All over no tokens is True, so every
        ' row of the right kind matches.
        Dim tokens = query.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim searchFields As New List(Of String) From {"DOCCODE", "DOCCAPTION", "DOCNAME", "DOCDESCRIPTION", "DOCEXTENSION", "DOCTYPE", "DEPARTMENT"}
        For index = 1 To 10 : searchFields.Add("DOCPRIVATE" & index.ToString) : Next
        ' Only columns that exist and are not null are joined, separated by spaces. A token never
        ' contains a space, so it cannot match across two fields.
        Dim text = String.Join(" ", searchFields.Where(Function(column) row.Table.Columns.Contains(column) AndAlso Not row.IsNull(column)).Select(Function(column) row(column).ToString))
        Dim compare = Globalization.CultureInfo.GetCultureInfo("tr-TR").CompareInfo
        ' Every token must appear somewhere. The comparison ignores case under Turkish casing
        ' rules and ignores non-spacing marks; for example "kalite prosedür" needs both words
        ' present.
        Return tokens.All(Function(token) compare.IndexOf(text, token.Normalize, Globalization.CompareOptions.IgnoreCase Or Globalization.CompareOptions.IgnoreNonSpace) >= 0)
    End Function

    Private Sub RefreshExplorer()
        ' Guards against re-entry while the tree is being rebuilt.
        If explorerRebuilding Then Return
        ' A pending revision or newly chosen file is lost by the rebuild, so the user must confirm
        ' first.
        If (_revizyonModu OrElse _yeniDosyaSecildi) AndAlso Not Msg.Sor("Kaydedilmemiş dosya değişikliklerini bırakıp arama yapmak istiyor musunuz?", True) = DialogResult.OK Then Return
        ' The selected folder id is read before the tree is cleared, so it can be focused again
        ' after the rebuild.
        Dim selectedFolderId = ParseIntDeger(lblFolderID.Caption, 0)
        Try
            explorerRebuilding = True
            folderPermissionSnapshot = Nothing
            explorerText = txtExplorerSearch.Text.Trim
            explorerKind = cboExplorerType.SelectedIndex
            ' The catalogue is fetched once per refresh and exists only while the tree is filled;
            ' the Finally block releases it.
            explorerDocuments = DokumanIzlenebilirlik.Catalogue(Trace.Versions(0, True), catalogueMode)
            explorerDocumentCount = 0
            TreeList1.BeginUpdate()
            TreeList1.Nodes.Clear()
            Dim root As New DirectoryInfo(ObredexKaliteCommon.Islemler.geceliRoot)
            ' The root carries folder id 0 in column 2 and its path in column 1, and
            ' PopulateExplorer reads both back. With id 0 the root never lists documents itself.
            Dim rootNode = TreeList1.AppendNode(New Object() {root.Name, root.FullName, 0, "Özel Kod 1", "Özel Kod 2", "Özel Kod 3", "Özel Kod 4", "Özel Kod 5", "Özel Kod 6", "Özel Kod 7", "Özel Kod 8", "Özel Kod 9", "Özel Kod 10"}, Nothing)
            rootNode.ImageIndex = 1
            rootNode.SelectImageIndex = 0
            ' The visited set compares paths ignoring case, so the same folder reached twice is
            ' only filled once.
            PopulateExplorer(rootNode, New HashSet(Of String)(StringComparer.OrdinalIgnoreCase))
            TreeList1.ExpandAll()
            explorerReady = True
            lblExplorerResults.Text = explorerDocumentCount.ToString & " doküman · Enter ile ara"
            TreeList1.FocusedNode = Nothing
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            explorerDocuments = Nothing
            TreeList1.EndUpdate()
            explorerRebuilding = False
        End Try
        ' This runs after EndUpdate. If the old folder is gone, FindExplorerFolder falls back to
        ' the root node.
        If TreeList1.Nodes.Count > 0 Then TreeList1.FocusedNode = FindExplorerFolder(TreeList1.Nodes(0), selectedFolderId)
    End Sub

    ''' <summary>
    ''' Fills one folder node and reports whether it still has any child, folder or document, once
    ''' empty children are pruned. The parent uses that answer to decide whether to keep it.
    ''' </summary>
    Private Function PopulateExplorer(node As TreeListNode, visited As HashSet(Of String)) As Boolean
        Dim folderId = ParseIntDeger(node.GetValue(2).ToString, 0)
        Dim folderPath = Path.GetFullPath(node.GetValue(1).ToString)
        ' A path already filled returns False, so the caller treats it as empty and may remove it.
        If Not visited.Add(folderPath) Then Return False
        Dim canReadFolder = folderId > 0 AndAlso KlasorYetkisiniGetir(folderId).Okuma
        ' Child nodes are read after Klasorler runs on this node.
        Klasorler(node)
        ' The children are copied to a list because the loop below removes nodes from the same
        ' collection.
        Dim children As New List(Of TreeListNode)
        For Each child As TreeListNode In node.Nodes
            children.Add(child)
        Next
        For Each child In children
            Dim loadedSomething = PopulateExplorer(child, visited)
            Dim canReadChildFolder = KlasorYetkisiniGetir(ParseIntDeger(child.GetValue(2).ToString, 0)).Okuma
            ' An empty child folder is removed when any filter is active or when it cannot be
            ' read. With no text and kind 0, empty readable folders stay visible. With text "x",
            ' an empty folder is removed even when it is readable.
            If Not loadedSomething AndAlso (Not (explorerText = "" AndAlso explorerKind = 0) OrElse Not canReadChildFolder) Then node.Nodes.Remove(child)
        Next
        If canReadFolder Then
            For Each row As DataRow In explorerDocuments.Rows
                ' A row is listed only under the folder whose id equals its DOCFOLID, and only if
                ' it passes the shared filter.
                If CInt(row("DOCFOLID")) <> folderId OrElse Not ExplorerDocumentMatches(row, explorerText, explorerKind) Then Continue For
                Dim display = row("DOCCAPTION").ToString & " " & row("DOCEXTENSION").ToString & " · " & row("DOCCODE").ToString
                ' Document nodes repeat their folder's path and id in columns 1 and 2. The DataRow
                ' in Tag is what tells them apart from folders.
                Dim documentNode = TreeList1.AppendNode(New Object() {display, folderPath, folderId}, node)
                documentNode.Tag = row
                Dim previewPath = DokumanYoluBul(folderPath, CInt(row("DOCID")), ParseIntDeger(row("DOCBAGID").ToString, 0), row("REVNO").ToString, ParseRevizyonTarih(row("REVTAR")), row("DOCEXTENSION").ToString)
                Dim imageIndex = ExplorerFileIconIndex(row("DOCEXTENSION").ToString, previewPath)
                documentNode.ImageIndex = imageIndex
                documentNode.SelectImageIndex = imageIndex
                ' A value of -1 shows no state image on document nodes.
                documentNode.StateImageIndex = -1
                explorerDocumentCount += 1
            Next
        End If
        Return node.Nodes.Count > 0
    End Function

    ''' <summary>
    ''' Checks the given node, then searches its folder descendants. It never returns Nothing,
    ''' because the starting node is the fallback.
    ''' </summary>
    Private Function FindExplorerFolder(node As TreeListNode, folderId As Integer) As TreeListNode
        ' Documents share their folder's id in column 2, so only nodes without a DataRow may match.
        If Not TypeOf node.Tag Is DataRow AndAlso ParseIntDeger(node.GetValue(2).ToString, 0) = folderId Then Return node
        For Each child As TreeListNode In node.Nodes
            If TypeOf child.Tag Is DataRow Then Continue For
            Dim result = FindExplorerFolderCore(child, folderId)
            If result IsNot Nothing Then Return result
        Next
        Return node
    End Function

    ''' <summary>
    ''' Unlike FindExplorerFolder, this returns Nothing on a miss, so the loop above can try the
    ''' next child.
    ''' </summary>
    Private Function FindExplorerFolderCore(node As TreeListNode, folderId As Integer) As TreeListNode
        If ParseIntDeger(node.GetValue(2).ToString, 0) = folderId Then Return node
        For Each child As TreeListNode In node.Nodes
            If TypeOf child.Tag Is DataRow Then Continue For
            Dim result = FindExplorerFolderCore(child, folderId)
            If result IsNot Nothing Then Return result
        Next
        Return Nothing
    End Function

    Private Sub btnExplorerSearch_Click(sender As Object, e As EventArgs) Handles btnExplorerSearch.Click
        RefreshExplorer()
    End Sub

    Private Sub txtExplorerSearch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtExplorerSearch.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Keeps Enter from going on as a key press after it has started the search.
            e.SuppressKeyPress = True
            RefreshExplorer()
        End If
    End Sub

    Private Sub cboExplorerType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboExplorerType.SelectedIndexChanged
        ' explorerReady is set only after the first successful build, so changes to the combo
        ' before then do not start a rebuild.
        If explorerReady Then RefreshExplorer()
    End Sub

    Private Sub TreeList1_DoubleClick(sender As Object, e As EventArgs) Handles TreeList1.DoubleClick
        Dim hitInfo = TreeList1.CalcHitInfo(TreeList1.PointToClient(System.Windows.Forms.Cursor.Position))
        If hitInfo.Node Is Nothing OrElse Not TypeOf hitInfo.Node.Tag Is DataRow Then Return
        ' A double-click opens only the document already loaded in the form, that is the node
        ' whose DOCID equals txtDocID.
        If Not ParseIntDeger(txtDocID.Text, 0) = CInt(DirectCast(hitInfo.Node.Tag, DataRow)("DOCID")) Then Return
        SeciliMevcutDokumaniAc()
    End Sub
#End Region

#Region "İzlenebilirlik ve gelişmiş doküman kontrolü"
    ''' <summary>
    ''' Created on first use with the form's connection string; later calls reuse the same instance.
    ''' </summary>
    Private ReadOnly Property Trace As DokumanIzlenebilirlik
        Get
            If traceStore Is Nothing Then traceStore = New DokumanIzlenebilirlik(Baglan.ConnectionString)
            Return traceStore
        End Get
    End Property

    ''' <summary>
    ''' Parses the document and link ids, defaulting to 0, and passes them to DosyaReferansNoGetir.
    ''' Callers treat a result of 0 or less as no saved family.
    ''' </summary>
    Private Function CurrentFamily() As Integer
        Return DosyaReferansNoGetir(ParseIntDeger(txtDocID.Text, 0), ParseIntDeger(txtDocBagId.Text, 0))
    End Function

    ''' <summary>
    ''' Looks up a user code in the active user table by KULKOD. It returns the name, the code
    ''' itself when there is no match, or an empty string for null or DBNull.
    ''' </summary>
    Private Function UserName(code As Object) As String
        If code Is Nothing OrElse IsDBNull(code) Then Return String.Empty
        Dim text = code.ToString
        Dim users = ObredexCommon.Islemler.DtKullanicilarAktif
        If users IsNot Nothing Then
            For Each row As DataRow In users.Rows
                If row("KULKOD").ToString = text Then Return row("KULADI").ToString
            Next
        End If
        Return text
    End Function

    ''' <summary>
    ''' Adds display columns only when they are missing, so the same table can be enriched again
    ''' without error.
    ''' </summary>
    Private Sub EnrichVersions(data As DataTable)
        For Each column In {"DURUM", "CREATORNAME", "REVISERNAME", "APPROVERNAME", "OWNERNAME", "WORKINGREV"}
            If Not data.Columns.Contains(column) Then data.Columns.Add(column, GetType(String))
        Next
        If Not data.Columns.Contains("DOCSIZE2") Then data.Columns.Add("DOCSIZE2", GetType(Decimal))
        If Not data.Columns.Contains("resim") Then data.Columns.Add("resim", GetType(Image))
        For Each row As DataRow In data.Rows
            ' Archived rows show the archive text whatever their DOCSTATE is.
            row("DURUM") = If(CBool(row("ARCHIVED")), "Arşivde", DurumMetni(CType(CInt(row("DOCSTATE")), DokumanDurum)))
            row("CREATORNAME") = UserName(row("CREATOR"))
            row("REVISERNAME") = UserName(row("REVISER"))
            row("APPROVERNAME") = UserName(row("APPROVER"))
            row("OWNERNAME") = UserName(row("OWNERKUL"))
            ' Converts bytes to kilobytes; for example 2048 becomes 2.
            row("DOCSIZE2") = CDec(row("DOCSIZE")) / 1024D
            ' Empty when the latest revision is the published one. Otherwise it shows, for
            ' example, "3 — Çalışma sürümü".
            row("WORKINGREV") = If(row("LATESTREV").ToString = row("PUBLISHEDREV").ToString, String.Empty, row("LATESTREV").ToString & " — Çalışma sürümü")
        Next
    End Sub

    Private Sub LoadCatalogue(folder As Integer)
        Try
            ' The flag stays set while the grid is refilled, and Finally clears it even if loading
            ' fails.
            _ortaGridYukleniyor = True
            Dim data = Trace.Versions(0, True)
            EnrichVersions(data)
            Dim view = DokumanIzlenebilirlik.Catalogue(data, catalogueMode)
            ' The unfiltered view is kept as linkCatalogue, the source of link targets in
            ' LoadTraceDetails.
            linkCatalogue = view
            ' Clone copies only the schema; matching rows are then copied in with ImportRow.
            Dim filtered = view.Clone
            For Each row As DataRow In view.Rows
                If Not CInt(row("DOCFOLID")) = folder Then Continue For
                If Not ExplorerDocumentMatches(row, explorerText, explorerKind) Then Continue For
                filtered.ImportRow(row)
            Next
            DecorateDocumentIcons(filtered)
            GridControl1.DataSource = filtered
            ListeSutunlariniAyarla(GridView1)
            ' catalogueMode indexes the four captions, so it must be between 0 and 3.
            BarSubItemDocumentView.Caption = New String() {"Yürürlükteki Dokümanlar", "Çalışma Sürümleri", "Arşiv", "Gözden Geçirme Bekleyenler"}(catalogueMode)
        Catch ex As Exception
            Msg.Hata(ex)
        Finally
            _ortaGridYukleniyor = False
        End Try
    End Sub

    Private Sub DecorateDocumentIcons(data As DataTable)
        ' Every row's file path is built from the folder path of _Node, so nothing is decorated
        ' while no node is set.
        If _Node Is Nothing Then Return
        For Each row As DataRow In data.Rows
            Dim path = DokumanYoluBul(_Node.GetValue(1).ToString, CInt(row("DOCID")), ParseIntDeger(row("DOCBAGID").ToString, 0), row("REVNO").ToString, ParseRevizyonTarih(row("REVTAR")), row("DOCEXTENSION").ToString)
            row("resim") = New ObredexKaliteCommon.Obredex.Doc.IO().Dosyabitmap(path)
        Next
    End Sub

    Private Sub LoadTraceDetails()
        Dim folder = CurrentFamily()
        ' With no saved family or no read permission, the panel is cleared and every action is
        ' disabled.
        If folder <= 0 OrElse Not _aktifKlasorYetkisi.Okuma Then
            GridLinkedDocuments.DataSource = Nothing
            GridDistribution.DataSource = Nothing
            txtDocumentCode.Text = ""
            txtDocumentType.Text = ""
            txtDocumentDepartment.Text = ""
            lookDocumentOwner.EditValue = Nothing
            spinReviewDays.EditValue = 365
            txtLastReview.Text = ""
            txtNextReview.Text = ""
            txtReviewBy.Text = ""
            memoReviewOutcome.Text = ""
            lookLinkDocument.Properties.DataSource = Nothing
            For Each button In {btnSaveIdentity, btnReviewRecord, btnLinkAdd, btnLinkRemove, btnAssignDistribution, btnMarkRead}
                button.Enabled = False
            Next
            BarButtonRestoreDocument.Enabled = False
            Return
        End If

        Dim versions = Trace.Versions(folder, False)
        ' If the family has no versions, the panel keeps whatever it showed before.
        If versions.Rows.Count = 0 Then Return
        ' Only the first returned version fills the identity and review fields.
        Dim row = versions.Rows(0)
        ' The documents that may be linked: the other readable documents of the loaded catalogue.
        Dim targets As New DataTable
        targets.Columns.Add("FAMILYID", GetType(Integer)) : targets.Columns.Add("DISPLAY", GetType(String))
        ' When no catalogue has been loaded yet, an empty row set is used and the lookup stays
        ' empty.
        For Each target As DataRow In If(linkCatalogue?.Rows, New DataTable().Rows)
            If CInt(target("FAMILYID")) <> folder Then targets.Rows.Add(target("FAMILYID"), target("DOCCODE").ToString & " — " & target("DOCCAPTION").ToString)
        Next
        lookLinkDocument.Properties.DataSource = targets
        txtDocumentCode.Text = row("DOCCODE").ToString
        txtDocumentType.Text = row("DOCTYPE").ToString
        txtDocumentDepartment.Text = row("DEPARTMENT").ToString
        lookDocumentOwner.EditValue = row("OWNERKUL").ToString
        spinReviewDays.EditValue = row("REVIEWDAYS")
        txtLastReview.Text = If(row.IsNull("LASTREVIEW"), "Henüz gözden geçirilmedi", CDate(row("LASTREVIEW")).ToString("dd.MM.yyyy HH:mm"))
        txtNextReview.Text = If(row.IsNull("NEXTREVIEW"), "Yayın sonrası planlanır", CDate(row("NEXTREVIEW")).ToString("dd.MM.yyyy"))
        txtReviewBy.Text = UserName(row("REVIEWER"))
        For Each editor In New BaseEdit() {txtDocumentCode, txtDocumentType, txtDocumentDepartment, lookDocumentOwner, spinReviewDays, memoReviewOutcome}
            ' Fields become read-only without write permission or when the document is archived.
            editor.Properties.ReadOnly = Not _aktifKlasorYetkisi.Yazma OrElse CBool(row("ARCHIVED"))
        Next
        btnSaveIdentity.Enabled = _aktifKlasorYetkisi.Yazma AndAlso Not CBool(row("ARCHIVED"))
        ' Recording a review also requires the document to be in the Yururlukte state.
        btnReviewRecord.Enabled = _aktifKlasorYetkisi.Yazma AndAlso Not CBool(row("ARCHIVED")) AndAlso DokumanDurumuGetir(ParseIntDeger(txtDocID.Text, 0), folder) = DokumanDurum.Yururlukte
        btnLinkAdd.Enabled = btnSaveIdentity.Enabled
        btnLinkRemove.Enabled = btnSaveIdentity.Enabled
        btnAssignDistribution.Enabled = btnSaveIdentity.Enabled AndAlso DokumanDurumuGetir(ParseIntDeger(txtDocID.Text, 0), folder) = DokumanDurum.Yururlukte
        btnMarkRead.Enabled = _aktifKlasorYetkisi.Goruntuleme AndAlso Not CBool(row("ARCHIVED"))
        ' Restoring needs both read and archive permission, and it applies only to archived rows.
        BarButtonRestoreDocument.Enabled = _aktifKlasorYetkisi.Okuma AndAlso _aktifKlasorYetkisi.Arsivleme AndAlso CBool(row("ARCHIVED"))
        LoadDistribution()
    End Sub

    Private Sub InitializeTraceData()
        ' The schema is ensured before any query below touches the trace tables.
        Trace.EnsureSchema()
        ' Both lookups bind to the same active user table: codes as values, names as display text.
        For Each editor In {lookDocumentOwner, lookDistributionUser}
            editor.Properties.DataSource = ObredexCommon.Islemler.DtKullanicilarAktif
            editor.Properties.ValueMember = "KULKOD"
            editor.Properties.DisplayMember = "KULADI"
        Next
        lookLinkDocument.Properties.ValueMember = "FAMILYID"
        lookLinkDocument.Properties.DisplayMember = "DISPLAY"
        For Each view In {ViewDistribution}
            Dim helper As New ObredexCommon.Obredex.Views.Grid(view, Bar2, GridLayoutKey(view))
            helper.ListeAyar(36, True)
            ListeSutunlariniAyarla(view)
        Next
        ' The panel is filled once the editors are configured.
        LoadTraceDetails()
    End Sub

    Private Sub LoadLinkedDocuments()
        Dim links = Trace.Links(CurrentFamily())
        ' The columns are added before Clone, so the result table gets them too.
        links.Columns.Add("DOCNAME", GetType(String))
        links.Columns.Add("REVNO", GetType(String))
        links.Columns.Add("DURUM", GetType(String))
        Dim data = links.Clone
        For Each link As DataRow In links.Rows
            Dim versions = Trace.Versions(CInt(link("TARGETID")), False)
            EnrichVersions(versions)
            ' Archived links are resolved in mode 2 and others in mode 0. A link is dropped when
            ' its target has no row in that view or its folder cannot be read.
            Dim view = DokumanIzlenebilirlik.Catalogue(versions, If(CBool(link("ARCHIVED")), 2, 0))
            If view.Rows.Count = 0 Then Continue For
            Dim row = view.Rows(0)
            If Not KlasorYetkisiniGetir(CInt(row("DOCFOLID"))).Okuma Then Continue For
            link("DOCNAME") = row("DOCCAPTION")
            link("REVNO") = row("REVNO")
            link("DURUM") = row("DURUM")
            data.ImportRow(link)
        Next
        GridLinkedDocuments.DataSource = data
        ListeSutunlariniAyarla(ViewLinkedDocuments)
    End Sub

    Private Sub LoadDistribution()
        ' Distribution is loaded for the current document id, not for the family.
        Dim data = Trace.Distribution(ParseIntDeger(txtDocID.Text, 0))
        data.Columns.Add("USERNAME", GetType(String))
        data.Columns.Add("ASSIGNER", GetType(String))
        data.Columns.Add("READSTATUS", GetType(String))
        For Each row As DataRow In data.Rows
            row("USERNAME") = UserName(row("KULKOD"))
            row("ASSIGNER") = UserName(row("ASSIGNEDBY"))
            ' A row counts as read once READAT is set.
            row("READSTATUS") = If(row.IsNull("READAT"), "Okuma bekliyor", "Okundu")
        Next
        GridDistribution.DataSource = data
        ListeSutunlariniAyarla(ViewDistribution)
    End Sub

    Private Function CanChangeTrace() As Boolean
        ' Permissions are applied before _aktifKlasorYetkisi is read below.
        KlasorYetkileriniUygula()
        ' Trace data can change only for a saved family with no pending revision or newly chosen
        ' file.
        If CurrentFamily() <= 0 OrElse _revizyonModu OrElse _yeniDosyaSecildi Then
            Msg.Mesaj("Önce doküman dosyasını ve revizyonunu kaydediniz.", True)
            Return False
        End If
        ' Write permission is required, and archived documents are refused.
        If Not _aktifKlasorYetkisi.Yazma OrElse DokumanDurumuGetir(ParseIntDeger(txtDocID.Text, 0), CurrentFamily()) = DokumanDurum.Arsivde Then
            Msg.Mesaj("Bu dokümanda bilgi güncelleme işlemi yapılamaz.", True)
            Return False
        End If
        Return True
    End Function

    Private Sub DocumentView_ItemClick(sender As Object, e As ItemClickEventArgs) Handles BarViewPublished.ItemClick, BarViewWorking.ItemClick, BarViewArchived.ItemClick, BarViewReview.ItemClick
        If (_revizyonModu OrElse _yeniDosyaSecildi) AndAlso Not Msg.Sor("Kaydedilmemiş dosya değişikliklerini bırakıp görünümü değiştirmek istiyor musunuz?", True) = DialogResult.OK Then Return
        Dim documentId = ParseIntDeger(txtDocID.Text, 0)
        ' The menu item's Tag holds the mode, 0 to 3, which LoadCatalogue also uses to pick the
        ' caption.
        catalogueMode = CInt(e.Item.Tag)
        RefreshExplorer()
        ' The document id is read before the rebuild, so the same document is focused in the grid
        ' afterwards.
        GriddeDokumanaOdaklan(documentId)
    End Sub
#End Region
End Class
