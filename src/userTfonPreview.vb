Imports System.IO
Public Class userTfonPreview
    Property Path As String
    ''' <summary>
    ''' These are compared with EndsWith against the lower-cased extension, so every entry must be
    ''' lower case.
    ''' </summary>
    Private ImageExt As String() = {"jpg", "png", "tif", "bmp", "jpeg", "gif"}
    Public Sub New(FilePath As String)


        ' This call is required by the designer.
        InitializeComponent()
        Path = FilePath
        MyShow()
        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub MyShow(filePath As String)
        Path = filePath
        MyShow()

    End Sub

    ''' <summary>
    ''' Earlier viewers are disposed and removed first. A missing file or an unknown extension
    ''' leaves the control empty, and any error is ignored.
    ''' </summary>
    Public Sub MyShow()
        Try
            For Each viewer As Control In Me.Controls.Cast(Of Control)().ToList() : viewer.Dispose() : Next
            Me.Controls.Clear()
            If My.Computer.FileSystem.FileExists(Path) Then
                Dim FileInf As New FileInfo(Path)
                Dim Ext As String = FileInf.Extension.ToLower

                Dim gosterildi As Boolean = False

                ' FileInfo.Extension keeps the leading dot, so matching is done on the suffix
                ' only.
                If Ext.EndsWith("pdf") Then
                    Me.Controls.Add(New userTfonPreviewPdf(Path) With {.Dock = DockStyle.Fill})
                    gosterildi = True
                    Exit Sub
                End If

                If Not gosterildi Then
                    For Each item As String In ImageExt
                        If Ext.EndsWith(item) Then
                            Me.Controls.Add(New userTfonPreviewpic(Path) With {.Dock = DockStyle.Fill})
                            gosterildi = True
                            Exit For
                        End If
                    Next
                End If


            End If
        Catch x As Exception

        End Try

    End Sub
End Class
