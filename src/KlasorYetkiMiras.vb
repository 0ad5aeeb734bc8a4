Imports System.Data.SqlClient
Imports System.IO
Imports ObredexKaliteCommon

''' <summary>
''' Resolves each folder's permissions by inheritance: a folder uses the permission rows of the
''' nearest folder in its parent chain, starting with itself, that has any rows.
''' </summary>
Public Class KlasorYetkiMiras

    Private ReadOnly folders As DataTable
    Private ReadOnly permissions As DataTable
    Private ReadOnly byId As New Dictionary(Of Integer, DataRow)()
    ''' <summary>
    ''' Keys are a folder's own full path, built from its parent path plus its id, and are matched
    ''' case-insensitively.
    ''' </summary>
    Private ReadOnly byPath As New Dictionary(Of String, Integer)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly aclByFolder As New Dictionary(Of Integer, List(Of DataRow))()

    Public Sub New(connectionString As String, company As String)
        ' The company name is bracketed, with any ']' doubled, so it can serve as the database
        ' part of the table names.
        Dim table = "[" & company.Replace("]", "]]") & "].dbo."
        folders = New DataTable()
        permissions = New DataTable()
        Using cn As New SqlConnection(connectionString)
            cn.Open()
            Using cmd As New SqlCommand("SELECT FOLID,FOLNAME,FOLPATH FROM " & table & "TFOLDER", cn)
                Using da As New SqlDataAdapter(cmd)
                    da.Fill(folders)
                    ' The adapter keeps the same command object, so changing its text makes the
                    ' second Fill read the permission table.
                    cmd.CommandText = "SELECT * FROM " & table & "TFOLYET"
                    da.Fill(permissions)
                End Using
            End Using
        End Using
        IndexFolders()
    End Sub

    ''' <summary>
    ''' Builds from tables supplied by the caller, without a database connection.
    ''' </summary>
    Friend Sub New(folderData As DataTable, permissionData As DataTable)
        folders = folderData
        permissions = permissionData
        IndexFolders()
    End Sub

    Private Sub IndexFolders()
        ' Groups the permission rows by folder id, keeping their original order within each
        ' folder.
        For Each acl As DataRow In permissions.Rows
            Dim id As Integer = CType(acl("FOLYETFOLID"), Integer)
            If Not aclByFolder.ContainsKey(id) Then
                aclByFolder.Add(id, New List(Of DataRow)())
            End If
            aclByFolder(id).Add(acl)
        Next

        For Each row As DataRow In folders.Rows
            Dim id As Integer = CType(row("FOLID"), Integer)
            ' Ids of zero or below are skipped because 0 means "no folder" in ParentId and
            ' SourceId.
            If id <= 0 Then Continue For
            byId.Add(id, row)
            Dim parentPath = row("FOLPATH").ToString().Trim()
            If parentPath = "" OrElse Not Path.IsPathRooted(parentPath) Then
                Throw New InvalidOperationException("Klasörün üst yolu geçersiz: " & id.ToString())
            End If
            ' For example, FOLPATH "C:\Docs\12" and id 40 give the key "C:\Docs\12\40", so a
            ' folder whose FOLPATH is that path gets 40 as its parent. A duplicate id or path
            ' throws from Add.
            byPath.Add(Path.GetFullPath(Path.Combine(parentPath, id.ToString())).TrimEnd(Path.DirectorySeparatorChar), id)
        Next
    End Sub

    Public Function ParentId(folderId As Integer) As Integer
        If Not byId.ContainsKey(folderId) Then Return 0
        ' Normalises FOLPATH the same way as the keys, so a trailing separator still matches; an
        ' unknown id or an unregistered parent path returns 0.
        Dim parentPath = Path.GetFullPath(byId(folderId)("FOLPATH").ToString().Trim()).TrimEnd(Path.DirectorySeparatorChar)
        Dim result As Integer
        Return If(byPath.TryGetValue(parentPath, result), result, 0)
    End Function

    Public Function SourceId(folderId As Integer) As Integer
        Dim visited As HashSet(Of Integer) = New HashSet(Of Integer)()
        Dim current = folderId
        While current > 0
            ' The visited set stops a chain that leads back to a folder already seen, such as a
            ' folder whose path points to itself.
            If Not visited.Add(current) Then Throw New InvalidOperationException("Klasör yetki mirasında döngü bulundu.")
            If aclByFolder.ContainsKey(current) Then Return current
            current = ParentId(current)
        End While
        Return 0
    End Function

    Public Function FolderName(folderId As Integer) As String
        Return If(byId.ContainsKey(folderId), byId(folderId)("FOLNAME").ToString(), String.Empty)
    End Function

    Public Function PermissionRows(folderId As Integer) As DataTable
        Dim sourceFolder As Integer = SourceId(folderId)
        ' Clone copies only the schema, so a folder with no permission source gets an empty table
        ' with the same columns.
        Dim result = permissions.Clone()
        If sourceFolder > 0 Then
            For Each row In aclByFolder(sourceFolder)
                result.ImportRow(row)
            Next
        End If
        Return result
    End Function

    Public Function UserPermission(folderId As Integer, user As String) As FOLYET
        Dim sourceFolder = SourceId(folderId)
        Dim result As New FOLYET() With {.FOLYETFOLID = folderId, .FOLYETKULKOD = user}
        ' If no folder in the chain has permission rows, read, write, delete and view are granted,
        ' and the other flags are left as constructed.
        If sourceFolder = 0 Then
            result.FOLYETOKUMA = True
            result.FOLYETYAZMA = True
            result.FOLYETSILME = True
            result.FOLYETGORUNTULE = True
            Return result
        End If

        ' The user's matching rows are OR-combined, so one granting row is enough. If the source
        ' folder has no row for this user, no flag is set here.
        For Each acl In aclByFolder(sourceFolder).Where(Function(item) item("FOLYETKULKOD").ToString().Trim().Equals(user.Trim(), StringComparison.OrdinalIgnoreCase))
            result.FOLYETOKUMA = (result.FOLYETOKUMA Or Flag(acl, "FOLYETOKUMA"))
            result.FOLYETYAZMA = (result.FOLYETYAZMA Or Flag(acl, "FOLYETYAZMA"))
            result.FOLYETSILME = (result.FOLYETSILME Or Flag(acl, "FOLYETSILME"))
            result.FOLYETGORUNTULE = (result.FOLYETGORUNTULE Or Flag(acl, "FOLYETGORUNTULE"))
            result.FOLYETONAYGONDER = (result.FOLYETONAYGONDER Or Flag(acl, "FOLYETONAYGONDER"))
            result.FOLYETONAY = (result.FOLYETONAY Or Flag(acl, "FOLYETONAY"))
            result.FOLYETARSIV = (result.FOLYETARSIV Or Flag(acl, "FOLYETARSIV"))
        Next
        Return result
    End Function

    Private Shared Function Flag(row As DataRow, field As String) As Boolean
        ' A missing column or a DBNull value counts as false.
        Return row.Table.Columns.Contains(field) AndAlso Not row.IsNull(field) AndAlso Convert.ToBoolean(row(field))
    End Function

    Public Function ReadableFoldersXml(user As String) As String
        ' Each indexed folder walks its own parent chain. The result looks like
        ' "<folders><id>3</id><id>7</id></folders>", or "<folders></folders>" when nothing is
        ' readable.
        Return "<folders>" & String.Join("", byId.Keys.Where(Function(id) UserPermission(id, user).FOLYETOKUMA).Select(Function(id) "<id>" & id.ToString() & "</id>")) & "</folders>"
    End Function

End Class
