Imports ObredexCommon
Imports ObredexCommon.Obredex.Editors
Imports System.Data
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports DevExpress.Utils.MVVM
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.DXErrorProvider
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraTreeList.Nodes
Imports SelviDor.DokumanNode

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDocument
    Inherits DevExpress.XtraEditors.XtraForm

    Private explorerReady As Boolean
    Private explorerRebuilding As Boolean
    Private explorerKind As Integer
    Private explorerDocuments As DataTable
    Private explorerDocumentCount As Integer
    Private traceStore As DokumanIzlenebilirlik
    Private catalogueMode As Integer

    Private _Node As TreeListNode

    Private _aktifKlasorYetkisi As KlasorYetkiBilgisi
    Private folderPermissionSnapshot As KlasorYetkiMiras

#Region "Revizyon state"

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Bound to the wide SHGetFileInfoW entry point, so CharSet.Unicode is needed to marshal the
    ''' path as UTF-16 to match it; changing either one alone passes the path in the wrong encoding.
    ''' The arguments follow SHGetFileInfo: path, file attributes, the info structure filled in
    ''' place through ByRef, its size in bytes, and the SHGFI flags. The size argument must be the
    ''' marshalled size of ExplorerShellFileInfo, and that structure must match the SHFILEINFOW
    ''' layout, or the call writes past or short of it. When the flags request an icon, the handle
    ''' written into the structure belongs to the caller and must be passed to DestroyIcon once it
    ''' has been copied, or every lookup leaks a GDI handle. What the returned IntPtr means depends
    ''' on the flags; for icon and attribute requests zero means failure, and the structure must not
    ''' be read then.
    ''' </summary>
    <DllImport("shell32.dll", EntryPoint:="SHGetFileInfoW", CharSet:=CharSet.Unicode)>
    Private Shared Function ExplorerShellIcon(path As String, attributes As UInteger, ByRef info As ExplorerShellFileInfo, size As UInteger, flags As UInteger) As IntPtr
    End Function

    ''' <summary>
    ''' Frees an icon handle such as the one SHGetFileInfo writes into its structure. Boolean
    ''' marshals as the four-byte Win32 BOOL that DestroyIcon returns, and False means the handle
    ''' was not released. Each owned handle should be destroyed exactly once; shared system icons
    ''' are not to be passed here.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="DestroyIcon")>
    Private Shared Function DestroyIcon(handle As IntPtr) As Boolean
    End Function
End Class
