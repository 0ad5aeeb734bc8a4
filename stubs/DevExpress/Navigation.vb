' Stands in for the DevExpress WinForms controls (DevExpress.XtraBars.Navigation), which can't be
' had here: a small replacement written from the project's callers, built on System.Windows.Forms.
' A tab pane is a strip of page buttons over the selected page. Other settings only keep their value.
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Navigation
    Public Enum ItemShowMode
        [Default]
        Image
        Text
        ImageAndText
    End Enum

    Public Class PageProperties
        ''' <summary>
        ''' ShowMode is only stored in this stub and nothing reads it, so every page button shows
        ''' both its caption and its image, whereas in DevExpress this setting chooses whether the
        ''' page headers show the image, the text or both.
        ''' </summary>
        Public Property ShowMode As ItemShowMode
    End Class
    Public Class PageImageOptions
        Friend Owner As NavigationPageBase
        Private _image As Image
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value : Owner?.Changed()
            End Set
        End Property
    End Class

    Public Class NavigationPageBase
        Inherits Panel
        Private _caption As String = ""
        Friend Button As ToolStripButton
        Public ReadOnly Property ImageOptions As New PageImageOptions With {.Owner = Me}
        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "") : Changed()
            End Set
        End Property
        Friend Sub Changed()
            If Button Is Nothing Then Return
            Button.Text = _caption
            Button.Image = ImageOptions.Image
        End Sub
    End Class

    Public Class TabNavigationPage
        Inherits NavigationPageBase
    End Class

    Public Class SelectedPageChangedEventArgs
        Inherits EventArgs
        Public ReadOnly Property Page As NavigationPageBase
        Public ReadOnly Property OldPage As NavigationPageBase
        Public Sub New(page As NavigationPageBase, oldPage As NavigationPageBase)
            Me.Page = page : Me.OldPage = oldPage
        End Sub
    End Class
    Public Delegate Sub SelectedPageChangedEventHandler(sender As Object, e As SelectedPageChangedEventArgs)

    ''' <summary>Pages under a strip of buttons, one per page; only the selected page is shown.</summary>
    Public Class TabPane
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly header As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = DockStyle.Top, .RenderMode = ToolStripRenderMode.System}
        Private _selected As NavigationPageBase, initializing As Boolean
        Public ReadOnly Property Pages As New DevExpress.Utils.NotifyingList(Of NavigationPageBase)(AddressOf AddPage)
        Public ReadOnly Property PageProperties As New PageProperties
        Public Property RegularSize As Size
        Public Event SelectedPageChanged As SelectedPageChangedEventHandler
        Public Sub New()
            Controls.Add(header)
        End Sub
        Public Property SelectedPage As NavigationPageBase
            Get
                Return _selected
            End Get
            Set(value As NavigationPageBase)
                If value Is _selected Then Return
                Dim old = _selected
                _selected = value
                For Each p In Pages
                    p.Visible = p Is value
                    If p.Button IsNot Nothing Then p.Button.Checked = p Is value
                Next
                If Not initializing Then RaiseEvent SelectedPageChanged(Me, New SelectedPageChangedEventArgs(value, old))
            End Set
        End Property
        Friend Sub AddPage(p As NavigationPageBase)
            p.Button = New ToolStripButton With {.CheckOnClick = False}
            p.Changed()
            AddHandler p.Button.Click, Sub() SelectedPage = p
            header.Items.Add(p.Button)
            If Not Controls.Contains(p) Then Controls.Add(p)
            p.Visible = p Is _selected
            p.Button.Checked = p Is _selected
            If _selected Is Nothing Then
                Dim was = initializing
                initializing = True
                SelectedPage = p
                initializing = was
            End If
        End Sub
        ' The button strip is kept last in the Controls list so that it is docked before the
        ' page fills the rest.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot header Then Controls.SetChildIndex(header, Controls.Count - 1)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initializing = True
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initializing = False
        End Sub
    End Class

End Namespace
