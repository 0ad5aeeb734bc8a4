' Keeps a traceability layer for documents in per-company tables: a family record with code,
' owner, review period and archive flag, one version row per document with revision and state,
' links between families, and per-user read assignments. EnsureSchema must succeed first; it
' creates the tables under an application lock and back-fills them from the existing document and
' activity tables, and Query and Change call it before any work. Reads come back as DataTables
' from Query, while writes go through Change, which runs the statement and records an activity in
' one transaction so that a failure leaves neither. DeleteFamily pairs a locked database delete
' with file renames through RemoveDocumentFiles, so the files come back if the delete fails.
Imports ObredexKaliteCommon.Obredex.Doc.Enums

Public Class DokumanIzlenebilirlik
    Private ReadOnly connectionString As String, db As String
    ''' <summary>
    ''' Set only after the schema transaction commits, so a failed attempt is retried on the next
    ''' call; it is per instance, and the schema SQL only adds what is missing, so a repeat run from
    ''' a new instance does no harm.
    ''' </summary>
    Private ready As Boolean
    Public Sub New(value As String)
        connectionString = value
        ' Closing brackets in the company name are doubled so the name cannot end the bracketed
        ' identifier early; Table then prefixes this to every table name.
        db = "[" + ObredexCommon.Islemler.SirketName.Replace("]", "]]") + "].dbo."
    End Sub
    Private Function Table(name As String) As String
        Return db & name : End Function

    ''' <summary>
    ''' All steps share one transaction, so a failure in any step rolls back the whole run and
    ''' leaves ready False.
    ''' </summary>
    Public Sub EnsureSchema()
        If ready Then Return
        Using connection As New SqlClient.SqlConnection(connectionString)
            connection.Open()
            Using transaction = connection.BeginTransaction()
                Using command = New SqlClient.SqlCommand("", connection, transaction)
                    ' The lock is owned by the transaction, so it is released at commit or
                    ' rollback and concurrent first runs in other processes wait here; a negative
                    ' result, such as a timeout after 15000 ms, raises error 50001 and aborts.
                    command.CommandText = "DECLARE @r int; EXEC @r=sp_getapplock @Resource=@LOCK,@LockMode='Exclusive',@LockOwner='Transaction',@LockTimeout=15000; IF @r<0 THROW 50001,'Dokuman semasi kilitlenemedi.',1;"
                    ' The lock name includes the database prefix, so each company locks
                    ' separately; the parameter is cleared so the later statements run without it.
                    command.Parameters.AddWithValue("@LOCK", db & "DocumentTraceability_v1") : command.ExecuteNonQuery() : command.Parameters.Clear()

                    Dim tables = New Dictionary(Of String, String) From {
                        {"TDOCINFO", "FAMILYID int NOT NULL PRIMARY KEY, DOCCODE nvarchar(80) NOT NULL UNIQUE, DOCTYPE nvarchar(80) NOT NULL DEFAULT '', DEPARTMENT nvarchar(100) NOT NULL DEFAULT '', OWNERKUL nvarchar(40) NOT NULL DEFAULT '', REVIEWDAYS int NOT NULL DEFAULT 365, NEXTREVIEW datetime NULL, LASTREVIEW datetime NULL, REVIEWER nvarchar(40) NULL, ARCHIVED bit NOT NULL DEFAULT 0"},
                        {"TDOCVERSION", "DOCID int NOT NULL PRIMARY KEY, FAMILYID int NOT NULL, REVNO varchar(10) NOT NULL, DOCSTATE int NOT NULL, FILEHASH varchar(64) NULL, CREATEDAT datetime NOT NULL DEFAULT GETDATE(), UNIQUE(FAMILYID,REVNO)"},
                        {"TDOCRELATION", "SOURCEID int NOT NULL, TARGETID int NOT NULL, RELATION nvarchar(120) NOT NULL, CREATEDBY nvarchar(40) NOT NULL, CREATEDAT datetime NOT NULL DEFAULT GETDATE(), ACTIVE bit NOT NULL DEFAULT 1, PRIMARY KEY(SOURCEID,TARGETID), CHECK(SOURCEID<>TARGETID)"},
                        {"TDOCDISTRIBUTION", "DOCID int NOT NULL, KULKOD nvarchar(40) NOT NULL, ASSIGNEDBY nvarchar(40) NOT NULL, ASSIGNEDAT datetime NOT NULL DEFAULT GETDATE(), READAT datetime NULL, PRIMARY KEY(DOCID,KULKOD)"}}
                    For Each entry In tables
                        ' Inside OBJECT_ID the name sits in a string literal, so its quotes are
                        ' doubled, while CREATE TABLE takes the bracketed name as is; an existing
                        ' table is left untouched, so editing a column list here does not alter
                        ' it.
                        command.CommandText = "IF OBJECT_ID('" & Me.Table(entry.Key).Replace("'", "''") & "','U') IS NULL CREATE TABLE " & Me.Table(entry.Key) & " (" & entry.Value & ");" : command.ExecuteNonQuery()
                    Next
                    ' Family id is DOCBAGID unless it is null or zero, otherwise the DOCID itself:
                    ' DOCID 12 with DOCBAGID 0 and DOCID 15 with DOCBAGID 12 both fall in family
                    ' 12, coded DOC-12, and get revisions 0001 and 0002 in DOCID order. State
                    ' comes from the latest matching activity, and no activity maps through ISNULL
                    ' 1 to 0. The NOT EXISTS checks make a rerun insert only missing rows.
                    command.CommandText = "INSERT INTO " & Me.Table("TDOCINFO") & "(FAMILYID,DOCCODE) SELECT DISTINCT ISNULL(NULLIF(D.DOCBAGID,0),D.DOCID),'DOC-'+CAST(ISNULL(NULLIF(D.DOCBAGID,0),D.DOCID) AS varchar(20)) FROM " & Me.Table("TDOCUMENT") & " D WHERE NOT EXISTS(SELECT 1 FROM " & Me.Table("TDOCINFO") & " I WHERE I.FAMILYID=ISNULL(NULLIF(D.DOCBAGID,0),D.DOCID));" & vbLf &
";WITH V AS (SELECT D.DOCID,ISNULL(NULLIF(D.DOCBAGID,0),D.DOCID) FAMILYID,RIGHT('0000'+CAST(ROW_NUMBER() OVER(PARTITION BY ISNULL(NULLIF(D.DOCBAGID,0),D.DOCID) ORDER BY D.DOCID) AS varchar(10)),4) REVNO FROM " & Me.Table("TDOCUMENT") & " D)" & vbLf &
"INSERT INTO " & Me.Table("TDOCVERSION") & "(DOCID,FAMILYID,REVNO,DOCSTATE)" & vbLf &
"SELECT V.DOCID,V.FAMILYID,V.REVNO,CASE ABS(ISNULL(A.DOCAKTTIPI,1)) WHEN 5 THEN 1 WHEN 6 THEN 2 WHEN 7 THEN 2 WHEN 8 THEN 3 WHEN 9 THEN 4 ELSE 0 END" & vbLf &
"FROM V OUTER APPLY(SELECT TOP 1 A.DOCAKTTIPI FROM " & Me.Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND (A.DOCAKTREFNO=V.FAMILYID OR A.DOCAKTREFNO=V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI) IN(1,3,5,6,7,8,9) ORDER BY A.DOCAKTILKTAR DESC,A.DOCKAKTID DESC) A WHERE NOT EXISTS(SELECT 1 FROM " & Me.Table("TDOCVERSION") & " S WHERE S.DOCID=V.DOCID);" : command.ExecuteNonQuery()
                    ' MAX always returns a row, even a NULL one, so the IS NOT NULL test skips
                    ' families with no type 6 or 7 activity on a state-2 version; otherwise a
                    ' family published on day D with the default 365 days gets D + 365. Families
                    ' that already have a date are not changed.
                    command.CommandText = "UPDATE I SET NEXTREVIEW=DATEADD(day,I.REVIEWDAYS,P.PUBLISHEDAT) FROM " & Me.Table("TDOCINFO") & " I CROSS APPLY(SELECT MAX(A.DOCAKTILKTAR) PUBLISHEDAT FROM " & Me.Table("TDOCVERSION") & " V JOIN " & Me.Table("TDOCAKT") & " A ON A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI) IN(6,7) WHERE V.FAMILYID=I.FAMILYID AND V.DOCSTATE=2) P WHERE I.NEXTREVIEW IS NULL AND P.PUBLISHEDAT IS NOT NULL;" : command.Parameters.Clear() : command.ExecuteNonQuery() : transaction.Commit()
                End Using
            End Using
        End Using : ready = True
    End Sub
    ''' <summary>
    ''' Values are name and value pairs, so an odd count throws on values(index + 1); Nothing
    ''' becomes DBNull, and the adapter opens and closes the connection itself.
    ''' </summary>
    Private Function Query(sql As String, ParamArray values() As Object) As DataTable
        EnsureSchema()
        Using connection = New SqlClient.SqlConnection(connectionString)
            Using command = New SqlClient.SqlCommand(sql, connection)
                For index = 0 To values.Length - 1 Step 2 : command.Parameters.AddWithValue(CStr(values(index)), If(values(index + 1), DBNull.Value)) : Next
                Dim data As New DataTable : Using adapter = New SqlClient.SqlDataAdapter(command) : adapter.Fill(data) : End Using : Return data
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Family 0 returns every family; readableOnly limits rows to documents whose folder id is
    ''' listed in the folder XML.
    ''' </summary>
    Public Function Versions(Optional family As Integer = 0, Optional readableOnly As Boolean = False) As DataTable
        Dim sql = "SELECT D.*,V.FAMILYID,V.REVNO,V.DOCSTATE,I.DOCCODE,I.DOCTYPE,I.DEPARTMENT,I.OWNERKUL,I.REVIEWDAYS,I.NEXTREVIEW,I.LASTREVIEW,I.REVIEWER,I.ARCHIVED,V.FILEHASH," & vbLf &
 "C.DOCAKTILKTAR DOCCREATEDATE,U.DOCAKTILKTAR DOCUPDATEDATE,C.DOCAKTILKTAR REVTAR,C.DOCAKTILKKULKOD CREATOR," & vbLf &
 "R.DOCAKTILKKULKOD REVISER,R.DOCAKTACIKLAMA REVISIONREASON,P.DOCAKTILKTAR APPROVALDATE,P.DOCAKTILKKULKOD APPROVER,Y.DOCAKTILKTAR EFFECTIVEDATE," & vbLf &
 "(SELECT MAX(S.REVNO) FROM " & Table("TDOCVERSION") & " S WHERE S.FAMILYID=V.FAMILYID) LATESTREV," & vbLf &
 "(SELECT MAX(S.REVNO) FROM " & Table("TDOCVERSION") & " S WHERE S.FAMILYID=V.FAMILYID AND S.DOCSTATE=2) PUBLISHEDREV" & vbLf &
 "FROM " & Table("TDOCUMENT") & " D JOIN " & Table("TDOCVERSION") & " V ON V.DOCID=D.DOCID JOIN " & Table("TDOCINFO") & " I ON I.FAMILYID=V.FAMILYID" & vbLf &
 "OUTER APPLY(SELECT TOP 1 A.* FROM " & Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI) IN(1,3) ORDER BY A.DOCAKTILKTAR,A.DOCKAKTID) C" & vbLf &
 "OUTER APPLY(SELECT TOP 1 A.* FROM " & Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO ORDER BY A.DOCAKTILKTAR DESC,A.DOCKAKTID DESC) U" & vbLf &
 "OUTER APPLY(SELECT TOP 1 A.* FROM " & Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI)=3 ORDER BY A.DOCAKTILKTAR DESC,A.DOCKAKTID DESC) R" & vbLf &
 "OUTER APPLY(SELECT TOP 1 A.* FROM " & Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI)=6 ORDER BY A.DOCAKTILKTAR DESC,A.DOCKAKTID DESC) P" & vbLf &
 "OUTER APPLY(SELECT TOP 1 A.* FROM " & Table("TDOCAKT") & " A WHERE A.DOCAKTMODUL=1 AND A.DOCAKTREFNO IN(V.FAMILYID,V.DOCID) AND A.DOCAKTREVNO=V.REVNO AND ISNULL(A.DOCAKTKOD,'')='' AND ABS(A.DOCAKTTIPI)=7 ORDER BY A.DOCAKTILKTAR DESC,A.DOCKAKTID DESC) Y" & vbLf &
 "WHERE (@FAMILY=0 OR V.FAMILYID=@FAMILY)" & vbLf &
 "AND (@READABLE=0 OR D.DOCFOLID IN(SELECT N.ID.value('.', 'int') FROM (SELECT CAST(@FOLDERS AS xml) DATA) F CROSS APPLY F.DATA.nodes('/folders/id') N(ID)))" & vbLf &
 "ORDER BY V.FAMILYID,V.REVNO DESC"
        ' Unrestricted calls still pass a well-formed empty folders element so that @FOLDERS
        ' always casts to xml.
        Dim folderXml = If(readableOnly, New KlasorYetkiMiras(connectionString, ObredexCommon.Islemler.SirketName).ReadableFoldersXml(ObredexCommon.Islemler.KulKod), "<folders/>")
        Return Query(sql, "@FAMILY", family, "@READABLE", readableOnly, "@FOLDERS", folderXml)
    End Function
    Public Function State(docId As Integer) As Integer
        ' An archived family overrides the version state with 4, and an unknown docId returns 0.
        Dim data = Query("SELECT CASE WHEN I.ARCHIVED=1 THEN 4 ELSE V.DOCSTATE END STATE FROM " & Table("TDOCVERSION") & " V JOIN " & Table("TDOCINFO") & " I ON I.FAMILYID=V.FAMILYID WHERE V.DOCID=@ID", "@ID", docId) : Return If(data.Rows.Count = 0, 0, CInt(data.Rows(0)("STATE"))) : End Function
    ''' <summary>
    ''' Loads the whole family through Versions so the row has the same columns as the list views;
    ''' Nothing when docId has no version row.
    ''' </summary>
    Public Function Version(docId As Integer) As DataRow
        Dim source = Query("SELECT FAMILYID FROM " & Table("TDOCVERSION") & " WHERE DOCID=@ID", "@ID", docId)
        Return If(source.Rows.Count = 0, Nothing, Versions(CInt(source.Rows(0)("FAMILYID"))).AsEnumerable().FirstOrDefault(Function(row) CInt(row("DOCID")) = docId))
    End Function
    ''' <summary>
    ''' Runs on the caller's command, and so on its connection and transaction, replacing its text
    ''' and parameters. An existing version keeps its family and revision and only changes state,
    ''' keeping the old hash when hash is Nothing through COALESCE. State 2 restarts the review
    ''' cycle from now, so a 365-day family gets today plus 365.
    ''' </summary>
    Public Sub SaveVersion(command As SqlClient.SqlCommand, docId As Integer, family As Integer, revision As String, state As Integer, Optional hash As String = Nothing)
        command.Parameters.Clear() : command.CommandText = "IF NOT EXISTS(SELECT 1 FROM " & Table("TDOCINFO") & " WHERE FAMILYID=@FAMILY) INSERT INTO " & Table("TDOCINFO") & "(FAMILYID,DOCCODE) VALUES(@FAMILY,'DOC-'+CAST(@FAMILY AS varchar(20)));" & vbLf & "IF EXISTS(SELECT 1 FROM " & Table("TDOCVERSION") & " WHERE DOCID=@ID) UPDATE " & Table("TDOCVERSION") & " SET DOCSTATE=@STATE,FILEHASH=COALESCE(@HASH,FILEHASH) WHERE DOCID=@ID;" & vbLf & "ELSE INSERT INTO " & Table("TDOCVERSION") & "(DOCID,FAMILYID,REVNO,DOCSTATE,FILEHASH) VALUES(@ID,@FAMILY,@REV,@STATE,@HASH);" & vbLf & "IF @STATE=2 UPDATE " & Table("TDOCINFO") & " SET NEXTREVIEW=DATEADD(day,REVIEWDAYS,GETDATE()) WHERE FAMILYID=@FAMILY;"
        command.Parameters.AddWithValue("@ID", docId) : command.Parameters.AddWithValue("@FAMILY", family) : command.Parameters.AddWithValue("@REV", revision) : command.Parameters.AddWithValue("@STATE", state) : command.Parameters.AddWithValue("@HASH", If(hash Is Nothing, DBNull.Value, CObj(hash))) : command.ExecuteNonQuery()
    End Sub

    ''' <summary>
    ''' Returns the SHA-256 as 64 lowercase hex characters, which fits FILEHASH varchar(64).
    ''' </summary>
    Public Shared Function HashFile(path As String) As String
        Using stream = IO.File.OpenRead(path), sha = System.Security.Cryptography.SHA256.Create() : Return BitConverter.ToString(sha.ComputeHash(stream)).Replace("-", "").ToLowerInvariant() : End Using
    End Function

    ''' <summary>
    ''' The statement runs before the activity record and the commit comes after both, so a THROW in
    ''' the SQL, which surfaces as a SqlException, or a failing activity leaves no change; a null
    ''' reason throws on Length.
    ''' </summary>
    Private Sub Change(family As Integer, revision As String, code As String, reason As String, sql As String, ParamArray values() As Object)
        If reason.Length > 200 Then Throw New ArgumentException("İşlem açıklaması en fazla 200 karakter olabilir.")
        EnsureSchema()
        Using connection = New SqlClient.SqlConnection(connectionString)
            connection.Open()
            Using transaction = connection.BeginTransaction()
                Using command = New SqlClient.SqlCommand(sql, connection, transaction)
                    For index = 0 To values.Length - 1 Step 2 : command.Parameters.AddWithValue(CStr(values(index)), If(values(index + 1), DBNull.Value)) : Next : command.ExecuteNonQuery()
                    ' The activity is written through the same command, so it joins the open
                    ' transaction.
                    Dim activity = New ObredexKaliteCommon.IslAktivite(command) : activity.Create(Modul.DocFY, 2, reason, ObredexCommon.Islemler.KulKod, family, code, reason, revision) : transaction.Commit()
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Both checks run inside the SQL before the UPDATE, so a code clash with another family aborts
    ''' the whole change. A family with no date yet but a state-2 version gets today plus the new
    ''' period.
    ''' </summary>
    Public Sub SaveInfo(family As Integer, revision As String, code As String, kind As String, department As String, owner As String, days As Integer)
        If String.IsNullOrWhiteSpace(code) Then Throw New ArgumentException("Doküman kodu zorunludur.")
        If days < 1 OrElse days > 3650 Then Throw New ArgumentException("Gözden geçirme periyodu 1–3650 gün olmalıdır.")
        ' New families are given 'DOC-' plus their id, so a code of that form that is not this
        ' family's own and not yet in use is refused too.
        Dim reserved = Text.RegularExpressions.Regex.IsMatch(code.Trim(), "^DOC-[1-9][0-9]*$", Text.RegularExpressions.RegexOptions.IgnoreCase) AndAlso Not code.Trim().Equals("DOC-" & family, StringComparison.OrdinalIgnoreCase)
        ' In the SET list, REVIEWDAYS still holds the old period. With NEXTREVIEW set, the cycle
        ' start is NEXTREVIEW minus the old period: the last review, or a later publish that
        ' restarted the cycle. A 365-day cycle changed to 180 days moves the date to start + 180.
        ' Families never published keep NULL.
        Change(family, revision, "DOC_INFO", "Doküman kimliği güncellendi: " & code, "IF EXISTS(SELECT 1 FROM " & Table("TDOCINFO") & " WHERE DOCCODE=@CODE AND FAMILYID<>@ID) THROW 50001,'Dokuman kodu zaten kullaniliyor.',1; IF @RESERVED=1 THROW 50001,'DOC- ve numara bicimindeki kodlar yeni dokumanlara verilir.',1; UPDATE " & Table("TDOCINFO") & " SET DOCCODE=@CODE,DOCTYPE=@TYPE,DEPARTMENT=@DEPT,OWNERKUL=@OWNER,REVIEWDAYS=@DAYS,NEXTREVIEW=CASE WHEN NEXTREVIEW IS NULL AND EXISTS(SELECT 1 FROM " & Table("TDOCVERSION") & " WHERE FAMILYID=@ID AND DOCSTATE=2) THEN DATEADD(day,@DAYS,GETDATE()) WHEN NEXTREVIEW IS NOT NULL THEN DATEADD(day,@DAYS,DATEADD(day,-REVIEWDAYS,NEXTREVIEW)) ELSE NULL END WHERE FAMILYID=@ID",
 "@ID", family, "@CODE", code.Trim(), "@TYPE", kind.Trim(), "@DEPT", department.Trim(), "@OWNER", owner, "@DAYS", days, "@RESERVED", If(reserved, 1, 0))
    End Sub
    ''' <summary>
    ''' Only flips the flag, with a required reason; the flag drives State, Distribute, Review and
    ''' Catalogue.
    ''' </summary>
    Public Sub Archive(family As Integer, revision As String, reason As String, archived As Boolean)
        If String.IsNullOrWhiteSpace(reason) Then Throw New ArgumentException("İşlem gerekçesi zorunludur.")
        Change(family, revision, "DOC_ARCHIVE", If(archived, "Arşivlendi: ", "Arşivden geri alındı: ") & reason, "UPDATE " & Table("TDOCINFO") & " SET ARCHIVED=@ARCHIVE WHERE FAMILYID=@ID", "@ID", family, "@ARCHIVE", archived)
    End Sub

    ''' <summary>
    ''' Locks the family's document rows with UPDLOCK and HOLDLOCK until commit, then compares them
    ''' with the ids the caller listed. Returns the renamed file paths that could not be deleted
    ''' after the records were removed.
    ''' </summary>
    Public Function DeleteFamily(family As Integer, revision As String, reason As String, documentIds As IEnumerable(Of Integer), files As IEnumerable(Of String)) As List(Of String)
        If String.IsNullOrWhiteSpace(reason) OrElse reason.Length > 180 Then Throw New ArgumentException("Silme gerekçesi 1–180 karakter olmalıdır.")
        EnsureSchema()
        Using connection = New SqlClient.SqlConnection(connectionString)
            connection.Open()
            Using transaction = connection.BeginTransaction(), command = New SqlClient.SqlCommand("SELECT DOCID FROM " & Table("TDOCUMENT") & " WITH(UPDLOCK,HOLDLOCK) WHERE ISNULL(NULLIF(DOCBAGID,0),DOCID)=@ID", connection, transaction)
                command.Parameters.AddWithValue("@ID", family)
                Dim lockedVersions As New List(Of Integer)()
                Using reader = command.ExecuteReader()
                    While reader.Read() : lockedVersions.Add(reader.GetInt32(0)) : End While
                End Using
                ' Order does not matter: locked {12,15} against caller {15,12} passes, but caller
                ' {12}, a duplicate id or an empty family throws, so a version added or removed
                ' since the list was loaded stops the delete.
                If lockedVersions.Count = 0 OrElse Not lockedVersions.OrderBy(Function(id) id).SequenceEqual(documentIds.OrderBy(Function(id) id)) Then Throw New InvalidOperationException("Dokümanın sürümleri değişti. Listeyi yenileyip tekrar deneyiniz.")
                Return RemoveDocumentFiles(files, Sub()
                                                      ' Child rows go first, then the family record and
                                                      ' the documents, and links are removed whether the
                                                      ' family is their source or their target.
                                                      command.CommandText = "DELETE X FROM " & Table("TDOCDISTRIBUTION") & " X JOIN " & Table("TDOCVERSION") & " V ON V.DOCID=X.DOCID WHERE V.FAMILYID=@ID;" & vbLf &
                                                          "DELETE FROM " & Table("TDOCRELATION") & " WHERE SOURCEID=@ID OR TARGETID=@ID;" & vbLf &
                                                          "DELETE FROM " & Table("TDOCVERSION") & " WHERE FAMILYID=@ID;" & vbLf &
                                                          "DELETE FROM " & Table("TDOCINFO") & " WHERE FAMILYID=@ID;" & vbLf &
                                                          "DELETE FROM " & Table("TDOCUMENT") & " WHERE ISNULL(NULLIF(DOCBAGID,0),DOCID)=@ID;"
                                                      ' A failure here propagates out of the callback, the
                                                      ' files are restored, and disposing the uncommitted
                                                      ' transaction rolls back the deletes.
                                                      command.ExecuteNonQuery()
                                                      ' Commit happens inside the callback, so a failed
                                                      ' commit also counts as a failed delete and brings
                                                      ' the files back.
                                                      Dim activity = New ObredexKaliteCommon.IslAktivite(command) : activity.Create(Modul.DocFY, 9, "Kalıcı silindi: " & reason, ObredexCommon.Islemler.KulKod, family, "DOC_DELETE", "Doküman ve tüm sürümleri kalıcı silindi.", revision) : transaction.Commit()
                                                  End Sub)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Renames each existing file to a unique .delete-plus-GUID name, runs deleteRecords, and only
    ''' then deletes the renamed files. Paths are made absolute and de-duplicated ignoring case, so
    ''' a file listed twice is moved once, and missing files are skipped.
    ''' </summary>
    Public Shared Function RemoveDocumentFiles(files As IEnumerable(Of String), deleteRecords As Action) As List(Of String)
        Dim moved As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Try
            For Each fullPath In files.[Select](Function(path) IO.Path.GetFullPath(path)).Distinct(StringComparer.OrdinalIgnoreCase)
                If Not IO.File.Exists(fullPath) Then Continue For
                Dim temporary = fullPath & ".delete-" & Guid.NewGuid().ToString("N") : IO.File.Move(fullPath, temporary) : moved.Add(fullPath, temporary)
            Next
            deleteRecords()
        Catch ex As Exception
            ' Only files already moved are restored, including when the rename loop itself fails
            ' partway.
            Dim failures As New List(Of Exception) From {ex}
            For Each item In moved
                Try : IO.File.Move(item.Value, item.Key)
                Catch failure As Exception : failures.Add(New IO.IOException("Dosya geri alınamadı: " & item.Value, failure)) : End Try
            Next
            ' With one or more restore failures the original error and each failure are thrown
            ' together; otherwise the original error is rethrown unchanged.
            If failures.Count > 1 Then Throw New AggregateException("Silme başarısız; bazı dosyaların geri alınması gerekiyor.", failures)
            Throw
        End Try
        ' Once the records are gone, a failed file delete is not undone; the leftover renamed path
        ' is returned instead.
        Dim notDeleted As New List(Of String)()
        For Each item In moved.Values
            Try : IO.File.Delete(item)
            Catch : notDeleted.Add(item) : End Try
        Next : Return notDeleted
    End Function
    ''' <summary>
    ''' Lists only active outgoing links; inactive rows stay in the table as history.
    ''' </summary>
    Public Function Links(family As Integer) As DataTable
        Return Query("SELECT R.TARGETID,I.DOCCODE,I.DOCTYPE,R.RELATION,R.CREATEDBY,R.CREATEDAT,I.ARCHIVED FROM " & Table("TDOCRELATION") & " R JOIN " & Table("TDOCINFO") & " I ON I.FAMILYID=R.TARGETID WHERE R.SOURCEID=@ID AND R.ACTIVE=1", "@ID", family) : End Function
    ''' <summary>
    ''' Self-links are refused here and by the table's CHECK, and the target family must exist. An
    ''' existing pair is updated, keeping its first CREATEDBY and CREATEDAT, and removing a link
    ''' that never existed inserts it already inactive; a null relation throws on Length.
    ''' </summary>
    Public Sub Link(family As Integer, revision As String, target As Integer, relation As String, active As Boolean)
        If relation.Length > 120 Then Throw New ArgumentException("Bağlantı açıklaması en fazla 120 karakter olabilir.")
        If family = target OrElse target <= 0 Then Throw New ArgumentException("Farklı bir doküman seçiniz.")
        Change(family, revision, "DOC_LINK", If(active, "Doküman bağlantısı eklendi: ", "Doküman bağlantısı kaldırıldı: ") & target.ToString() & " — " & relation, "IF NOT EXISTS(SELECT 1 FROM " & Table("TDOCINFO") & " WHERE FAMILYID=@TARGET) THROW 50001,'Bagli dokuman bulunamadi.',1;" & vbLf & "IF EXISTS(SELECT 1 FROM " & Table("TDOCRELATION") & " WHERE SOURCEID=@ID AND TARGETID=@TARGET) UPDATE " & Table("TDOCRELATION") & " SET ACTIVE=@ACTIVE,RELATION=@REL WHERE SOURCEID=@ID AND TARGETID=@TARGET;" & vbLf & "ELSE INSERT INTO " & Table("TDOCRELATION") & "(SOURCEID,TARGETID,RELATION,CREATEDBY,ACTIVE) VALUES(@ID,@TARGET,@REL,@USER,@ACTIVE)", "@ID", family, "@TARGET", target, "@REL", relation, "@USER", ObredexCommon.Islemler.KulKod, "@ACTIVE", active)
    End Sub
    ''' <summary>
    ''' Assignments for one version in the order made; a NULL READAT is still unread.
    ''' </summary>
    Public Function Distribution(docId As Integer) As DataTable
        Return Query("SELECT KULKOD,ASSIGNEDBY,ASSIGNEDAT,READAT FROM " & Table("TDOCDISTRIBUTION") & " WHERE DOCID=@ID ORDER BY ASSIGNEDAT", "@ID", docId) : End Function

    ''' <summary>
    ''' Writes only a view activity, outside any transaction, for the current user.
    ''' </summary>
    Public Sub RecordView(family As Integer, revision As String)
        EnsureSchema()
        Using connection = New SqlClient.SqlConnection(connectionString) : connection.Open() : Using command = New SqlClient.SqlCommand() With {.Connection = connection}
                Dim activity = New ObredexKaliteCommon.IslAktivite(command) : activity.Create(Modul.DocFY, 4, "Doküman dosyası açıldı.", ObredexCommon.Islemler.KulKod, family, "DOC_VIEW", "Dosya açma işlemi", revision)
            End Using : End Using
    End Sub
    ''' <summary>
    ''' The version must belong to the given family, be in state 2, and its family must not be
    ''' archived. A repeat assignment to the same user inserts nothing but is still logged, since
    ''' Change always records the activity.
    ''' </summary>
    Public Sub Distribute(family As Integer, revision As String, docId As Integer, user As String)
        Change(family, revision, "DOC_DISTRIBUTION", "Revizyon kullanıcıya dağıtıldı: " & user, "IF NOT EXISTS(SELECT 1 FROM " & Table("TDOCVERSION") & " V JOIN " & Table("TDOCINFO") & " I ON I.FAMILYID=V.FAMILYID WHERE V.DOCID=@ID AND V.FAMILYID=@FAMILY AND V.DOCSTATE=2 AND I.ARCHIVED=0) THROW 50001,'Yalnizca yururlukteki surum dagitilabilir.',1;" & vbLf & "IF NOT EXISTS(SELECT 1 FROM " & Table("TDOCDISTRIBUTION") & " WHERE DOCID=@ID AND KULKOD=@USER) INSERT INTO " & Table("TDOCDISTRIBUTION") & "(DOCID,KULKOD,ASSIGNEDBY) VALUES(@ID,@USER,@BY)", "@ID", docId, "@FAMILY", family, "@USER", user, "@BY", ObredexCommon.Islemler.KulKod)
    End Sub
    Public Sub MarkRead(family As Integer, revision As String, docId As Integer)
        ' Marks only the current user's first read; a second call finds no unread row, throws, and
        ' the activity is rolled back with it.
        Change(family, revision, "DOC_READ", "Revizyon okundu olarak işaretlendi.", "UPDATE " & Table("TDOCDISTRIBUTION") & " SET READAT=GETDATE() WHERE DOCID=@ID AND KULKOD=@USER AND READAT IS NULL; IF @@ROWCOUNT=0 THROW 50001,'Bu surum icin bekleyen okuma atamasi yok.',1;", "@ID", docId, "@USER", ObredexCommon.Islemler.KulKod)
    End Sub
    ''' <summary>
    ''' Restarts the cycle at today plus REVIEWDAYS; for an archived family the UPDATE matches
    ''' nothing but does not throw, so the activity is still recorded.
    ''' </summary>
    Public Sub Review(family As Integer, revision As String, reason As String)
        If String.IsNullOrWhiteSpace(reason) Then Throw New ArgumentException("Gözden geçirme sonucu zorunludur.")
        Change(family, revision, "DOC_REVIEW", "Gözden geçirme: " & reason, "UPDATE " & Table("TDOCINFO") & " SET LASTREVIEW=GETDATE(),REVIEWER=@USER,NEXTREVIEW=DATEADD(day,REVIEWDAYS,GETDATE()) WHERE FAMILYID=@ID AND ARCHIVED=0", "@ID", family, "@USER", ObredexCommon.Islemler.KulKod)
    End Sub

    ''' <summary>
    ''' Groups rows by the same DOCBAGID-or-DOCID family rule as the back-fill, and within each
    ''' group treats the highest DOCID as newest, not the highest REVNO. The result has the input's
    ''' columns through Clone, so the input needs DOCBAGID, DOCID, ARCHIVED, DOCSTATE and
    ''' NEXTREVIEW.
    ''' </summary>
    Public Shared Function Catalogue(versions As DataTable, mode As Integer) As DataTable
        ' 0 = yürürlükteki (yoksa son) sürüm, 1 = son sürüm, 2 = arşiv, 3 = gözden geçirme tarihi geçenler
        Dim result = versions.Clone()
        For Each group In versions.AsEnumerable().GroupBy(Function(row) If(Not row.IsNull("DOCBAGID") AndAlso CInt(row("DOCBAGID")) <> 0, CInt(row("DOCBAGID")), CInt(row("DOCID"))))
            Dim rows = group.OrderByDescending(Function(row) CInt(row("DOCID"))).ToList()
            ' The archive flag is read from the newest row, so mode 2 keeps only archived families
            ' and every other mode keeps only the rest.
            If CBool(rows(0)("ARCHIVED")) <> (mode = 2) Then Continue For
            ' Modes 0 and 3 take the newest state-2 row and fall back to the newest row; a family
            ' with DOCIDs 15 in state 0 and 12 in state 2 shows 12 in mode 0 and 15 in mode 1.
            Dim selected = If(mode = 0 OrElse mode = 3, rows.FirstOrDefault(Function(row) CInt(row("DOCSTATE")) = 2), rows(0))
            If selected Is Nothing Then selected = rows(0)
            ' Date.Today is midnight, so a review due today at 14:00 compares later and is not
            ' listed until the next day.
            If mode = 3 AndAlso (selected.IsNull("NEXTREVIEW") OrElse CDate(selected("NEXTREVIEW")) > Date.Today) Then Continue For
            result.ImportRow(selected)
        Next
        Return result
    End Function
    ''' <summary>
    ''' Adds ACTIONNAME if it is missing; a known detail code label takes precedence over the label
    ''' for the activity type. Rows need DOCAKTKOD and DOCAKTTIPI, and a DBNull code reads as text
    ''' that matches no label.
    ''' </summary>
    Public Shared Sub DescribeActivities(data As DataTable)
        If Not data.Columns.Contains("ACTIONNAME") Then data.Columns.Add("ACTIONNAME", GetType(String))
        Dim labels = New Dictionary(Of String, String) From {{"DOC_NOTE", "Not Eklendi"}, {"DOC_INFO", "Doküman Kimliği Güncellendi"}, {"DOC_ARCHIVE", "Arşiv İşlemi"}, {"DOC_DELETE", "Kalıcı Silme"}, {"DOC_LINK", "Doküman Bağlantısı"}, {"DOC_DISTRIBUTION", "Dağıtım"}, {"DOC_READ", "Okundu"}, {"DOC_REVIEW", "Gözden Geçirme"}, {"DOC_VIEW", "Dosya Açıldı"}}
        ' Indexed by the normalized activity type, so only indexes 0 to 9 have a label and any
        ' other value throws.
        Dim moduleActions = New String() {"", "Oluşturuldu", "Düzenleme", "Revizyon", "Görüntüleme", "Onaya Gönderildi", "Onaylandı", "Yürürlüğe Alındı", "Reddedildi", "Arşivlendi"}
        For Each row As DataRow In data.Rows
            Dim detailKod = row("DOCAKTKOD").ToString(), moduleKod = NormalizeAktiviteTypeKod(row("DOCAKTTIPI")) : row("ACTIONNAME") = If(labels.ContainsKey(detailKod), labels(detailKod), moduleActions(moduleKod))
        Next
    End Sub
End Class
