Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Nodes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Both flags start as False, the Visual Basic default for Boolean fields, so the explorer
    ''' counts as neither ready nor rebuilding until code sets them.
    ''' </summary>
    Private explorerReady As Boolean
    Private explorerRebuilding As Boolean
    ''' <summary>
    ''' Integer fields such as this one and catalogueMode start at zero.
    ''' </summary>
    Private explorerKind As Integer
    ''' <summary>
    ''' Reference fields such as this table, linkCatalogue and _Node start as Nothing, so code that
    ''' reads them must allow for an unassigned value.
    ''' </summary>
    Private explorerDocuments As DataTable
    Private explorerDocumentCount As Integer
    Private traceStore As DokumanIzlenebilirlik
    Private catalogueMode As Integer
    Private linkCatalogue As DataTable

    Private _Node As TreeListNode

    Private _aktifKlasorYetkisi As KlasorYetkiBilgisi
    Private folderPermissionSnapshot As KlasorYetkiMiras

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
