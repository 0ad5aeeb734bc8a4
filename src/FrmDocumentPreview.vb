Imports DevExpress.XtraEditors

Public Class FrmDocumentPreview

    Public ReadOnly Property DocumentPath As String

    ''' <summary>
    ''' The window only stores the path and title here and does not load the document until it is
    ''' shown.
    ''' </summary>
    Public Sub New(filePath As String, title As String)
        ' This call is required by the designer.
        InitializeComponent()
        DocumentPath = filePath
        Text = title
    End Sub

    ''' <summary>
    ''' Loading runs once the form is visible; if it fails for any reason, the error message is
    ''' shown over this form and the form closes.
    ''' </summary>
    Private Sub FrmDocumentPreview_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Try
            DocumentViewer.MyShow(DocumentPath)
        Catch ex As Exception
            XtraMessageBox.Show(Me, ex.Message, "Doküman Önizleme", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
        End Try
    End Sub
End Class
