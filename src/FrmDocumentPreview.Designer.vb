<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmDocumentPreview
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        DocumentViewer = New userTfonPreview()
        SuspendLayout()
        ' 
        ' DocumentViewer
        ' 
        DocumentViewer.Dock = DockStyle.Fill
        DocumentViewer.Location = New Point(0, 0)
        DocumentViewer.Name = "DocumentViewer"
        DocumentViewer.Path = Nothing
        DocumentViewer.Size = New Size(1100, 720)
        DocumentViewer.TabIndex = 0
        ' 
        ' FrmDocumentPreview
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(1100, 720)
        Controls.Add(DocumentViewer)
        Name = "FrmDocumentPreview"
        StartPosition = FormStartPosition.CenterParent
        Text = "Doküman Önizleme"
        WindowState = FormWindowState.Maximized
        ResumeLayout(False)
    End Sub

    Friend WithEvents DocumentViewer As userTfonPreview
End Class
