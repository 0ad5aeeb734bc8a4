' Creates either a given directory or the root folder. Failures are swallowed, so callers get no
' sign that the directory is missing.
Imports System.IO
Imports System.Data.SqlClient
Public Class Program
    Public Sub FolderCreate(FileName As String)
        Try
            My.Computer.FileSystem.CreateDirectory(FileName)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub FolderCreate()
        Try
            My.Computer.FileSystem.CreateDirectory(ObredexKaliteCommon.Islemler.geceliRoot)

        Catch ex As Exception

        End Try
    End Sub
End Class
