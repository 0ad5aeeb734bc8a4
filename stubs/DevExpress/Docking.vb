' Stands in for the DevExpress WinForms controls (DevExpress.XtraBars.Docking and Docking2010),
' which can't be had here: a small replacement written from the project's callers, built on
' System.Windows.Forms. A dock panel is a docked panel with a title strip whose custom header
' buttons raise CustomButtonClick. Other settings only keep their value.
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Docking2010
    Public Enum ButtonStyle
        DefaultButton
        PushButton
        CheckButton
    End Enum
    Public Class ButtonProperties
        Public Property Caption As String
        Public Property ToolTip As String
        Public Property Checked As Boolean
        Public Property Enabled As Boolean = True
        Public Property Visible As Boolean = True
        Public Property Style As ButtonStyle
        Public Property VisibleIndex As Integer
    End Class
    Public Interface IButton
        ReadOnly Property Properties As ButtonProperties
    End Interface
    Public Interface IBaseButton
        Inherits IButton
    End Interface
    Public Delegate Sub ButtonEventHandler(sender As Object, e As ButtonEventArgs)
    Public Class ButtonEventArgs
        Inherits EventArgs
        Public ReadOnly Property Button As IButton
        Public Sub New(button As IButton)
            Me.Button = button
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraBars.Docking
    Public Enum DockingStyle
        Float
        Top
        Bottom
        Left
        Right
        Fill
    End Enum

    Public Class CustomHeaderButtonImageOptions
        Public Property Image As Image
    End Class

    Public Class CustomHeaderButton
        Implements Docking2010.IBaseButton
        Public ReadOnly Property Properties As New Docking2010.ButtonProperties Implements Docking2010.IButton.Properties
        Public ReadOnly Property ImageOptions As CustomHeaderButtonImageOptions
        ''' <summary>
        ''' Only caption, tool tip, enabled, checked, visible, style and visible index are kept. The
        ''' width, isChecked, superTip, useCaption, appearance and tag arguments are ignored here,
        ''' while the DevExpress button keeps them.
        ''' </summary>
        Public Sub New(caption As String, isChecked As Boolean, imageOptions As CustomHeaderButtonImageOptions, style As Docking2010.ButtonStyle, toolTip As String, width As Integer, enabled As Boolean, superTip As Object, useCaption As Boolean, checked As Boolean, visible As Boolean, appearance As Object, tag As Object, visibleIndex As Integer)
            Me.ImageOptions = imageOptions
            With Properties
                .Caption = caption : .ToolTip = toolTip : .Enabled = enabled : .Checked = checked
                .Visible = visible : .Style = style : .VisibleIndex = visibleIndex
            End With
        End Sub
    End Class

    Public Class ImageOptionsHolder
        Public Property Image As Image
    End Class

    ''' <summary>The panel that holds a dock panel's controls, under its title strip.</summary>
    Public Class ControlContainer
        Inherits Panel
        Public Sub New()
            Dock = DockStyle.Fill
        End Sub
    End Class

    ''' <summary>A docked panel with a title strip; custom header buttons are shown on the strip.</summary>
    Public Class DockPanel
        Inherits Panel
        Private ReadOnly header As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden, .Dock = Global.System.Windows.Forms.DockStyle.Top, .RenderMode = ToolStripRenderMode.System, .BackColor = SystemColors.GradientInactiveCaption}
        Private ReadOnly title As New ToolStripLabel With {.Font = New Font(SystemFonts.DefaultFont, FontStyle.Bold)}
        Private _dock As DockingStyle = DockingStyle.Float
        Public ReadOnly Property CustomHeaderButtons As New DevExpress.Utils.NotifyingList(Of Docking2010.IButton)(AddressOf AddButton)
        Public ReadOnly Property ImageOptions As New ImageOptionsHolder
        Public Property ID As Guid
        Public Property FloatVertical As Boolean
        Public Property OriginalSize As Size
        Public Event CustomButtonClick As Docking2010.ButtonEventHandler
        Public Sub New()
            header.Items.Add(title)
            Controls.Add(header)
        End Sub
        Public Shadows Property Dock As DockingStyle
            Get
                Return _dock
            End Get
            Set(value As DockingStyle)
                _dock = value
                ' Float only undocks the panel in place as DockStyle.None. Unlike DevExpress, the
                ' panel is not moved into a floating window of its own.
                MyBase.Dock = If(value = DockingStyle.Float, Global.System.Windows.Forms.DockStyle.None, CType([Enum].Parse(GetType(Global.System.Windows.Forms.DockStyle), value.ToString()), Global.System.Windows.Forms.DockStyle))
                AddSplitter()
            End Set
        End Property
        Private splitter As Splitter
        ' A panel docked to a side gets a splitter next to it, so that it can be resized.
        Private Sub AddSplitter()
            If splitter IsNot Nothing OrElse Parent Is Nothing OrElse _dock = DockingStyle.Fill OrElse _dock = DockingStyle.Float Then Return
            splitter = New Splitter With {.Dock = MyBase.Dock}
            Parent.Controls.Add(splitter)
            Parent.Controls.SetChildIndex(splitter, Parent.Controls.GetChildIndex(Me))
        End Sub
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            AddSplitter()
        End Sub
        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            If splitter IsNot Nothing Then splitter.Visible = Visible
        End Sub
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(value As String)
                MyBase.Text = value
                title.Text = value
            End Set
        End Property
        ' The title strip is kept last in the Controls list so that it is docked before the
        ' container fills the rest.
        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If e.Control IsNot header Then Controls.SetChildIndex(header, Controls.Count - 1)
        End Sub
        Friend Sub AddButton(b As Docking2010.IButton)
            ' The strip item copies the button's settings once, when the button is added. Later
            ' changes to the button's Properties do not reach the header here, whereas DevExpress
            ' updates the header when they change.
            Dim t As New ToolStripButton(b.Properties.Caption) With {.Alignment = ToolStripItemAlignment.Right, .ToolTipText = b.Properties.ToolTip,
                .Enabled = b.Properties.Enabled, .Visible = b.Properties.Visible}
            Dim img = TryCast(b, CustomHeaderButton)?.ImageOptions?.Image
            If img IsNot Nothing Then t.Image = img
            ' A click only raises CustomButtonClick. A CheckButton's Properties.Checked is not
            ' toggled here, as it is in DevExpress.
            AddHandler t.Click, Sub() RaiseEvent CustomButtonClick(Me, New Docking2010.ButtonEventArgs(b))
            header.Items.Add(t)
        End Sub
    End Class

    Public Class DockingOptions
        Public Property ShowCaptionImage As Boolean
        Public Property ShowCloseButton As Boolean = True
        Public Property ShowMaximizeButton As Boolean = True
    End Class

    ''' <summary>Keeps the form's dock panels; the panels dock themselves.</summary>
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize
        Public ReadOnly Property DockingOptions As New DockingOptions
        Public Property Form As Control
        Public Property MenuManager As Object
        Public ReadOnly Property RootPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)
        Public Sub New()
        End Sub
        Public Sub New(container As IContainer)
            container?.Add(Me)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
