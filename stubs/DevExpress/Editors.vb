' Stands in for the DevExpress WinForms controls (DevExpress.XtraEditors), which can't be had here:
' a small replacement written from the project's callers, built on System.Windows.Forms. Each editor
' is a Control wrapping one WinForms control; its Properties (a RepositoryItem) are applied live.
Imports System.ComponentModel
Imports System.Globalization
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Public Class FormIconOptions
        Public Property Image As Image
    End Class

    Public Class XtraForm
        Inherits Form
        ''' <summary>
        ''' IconOptions.Image is only stored. DevExpress's XtraForm shows it as the form's icon, but
        ''' this stub never sets Icon from it.
        ''' </summary>
        Public ReadOnly Property IconOptions As New FormIconOptions
        Public ReadOnly Property Appearance As New AppearanceObject
    End Class

    Public NotInheritable Class XtraMessageBox
        Public Shared Function Show(text As String) As DialogResult
            Return MessageBox.Show(text)
        End Function
        Public Shared Function Show(text As String, caption As String) As DialogResult
            Return MessageBox.Show(text, caption)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons) As DialogResult
            Return MessageBox.Show(text, caption, buttons)
        End Function
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(text, caption, buttons, icon)
        End Function
        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon) As DialogResult
            Return MessageBox.Show(owner, text, caption, buttons, icon)
        End Function
    End Class

    ''' <summary>Asks for one line of text; returns it, or Nothing when cancelled.</summary>
    Public NotInheritable Class XtraInputBox
        Public Shared Function Show(prompt As String, title As String, defaultResponse As String) As String
            Using f As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MinimizeBox = False, .MaximizeBox = False,
                                      .StartPosition = FormStartPosition.CenterParent, .ShowInTaskbar = False}
                ' A long prompt wraps over as many lines as it needs above the text box.
                Dim h = TextRenderer.MeasureText(If(prompt, ""), f.Font, New Size(400, 0), TextFormatFlags.WordBreak).Height
                Dim lbl As New Label With {.Text = prompt, .Location = New Point(10, 10), .Size = New Size(400, Math.Max(20, h + 4))}
                Dim tb As New TextBox With {.Text = defaultResponse, .Location = New Point(10, lbl.Bottom + 4), .Width = 400}
                Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(254, tb.Bottom + 14)}
                Dim cancel As New Button With {.Text = "İptal", .DialogResult = DialogResult.Cancel, .Location = New Point(335, tb.Bottom + 14)}
                f.ClientSize = New Size(420, ok.Bottom + 12)
                f.Controls.AddRange(New Control() {lbl, tb, ok, cancel})
                f.AcceptButton = ok : f.CancelButton = cancel
                Return If(f.ShowDialog() = DialogResult.OK, tb.Text, Nothing)
            End Using
        End Function
    End Class

    ''' <summary>Base of the editors: hosts one WinForms control and forwards its events.</summary>
    Public Class BaseEdit
        Inherits Control
        Private Shared ReadOnly Tips As New ToolTip
        Private _tip As String = ""
        Private _props As RepositoryItem
        Protected Inner As Control
        Protected Updating As Boolean
        Protected CurValue As Object
        Public Event EditValueChanged As EventHandler
        Public Property StyleController As Object
        Public Property MenuManager As Object
        Public Property EnterMoveNextControl As Boolean

        Protected Sub New(props As RepositoryItem, inner As Control)
            _props = props
            Me.Inner = inner
            inner.Dock = DockStyle.Fill
            Controls.Add(inner)
            Size = New Size(100, 20)
            AddHandler props.Changed, Sub() ApplyProperties()
            AddHandler inner.KeyDown, Sub(s, e)
                                          OnKeyDown(e)
                                          If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Not e.Handled AndAlso Not (TypeOf inner Is TextBox AndAlso DirectCast(inner, TextBox).Multiline) Then
                                              Parent?.SelectNextControl(Me, True, True, True, True)
                                          End If
                                      End Sub
            AddHandler inner.KeyUp, Sub(s, e) OnKeyUp(e)
            AddHandler inner.KeyPress, Sub(s, e) OnKeyPress(e)
            AddHandler inner.Click, Sub(s, e) OnClick(e)
            AddHandler inner.DoubleClick, Sub(s, e) OnDoubleClick(e)
            AddHandler inner.TextChanged, Sub(s, e) OnTextChanged(e)
        End Sub

        Public ReadOnly Property Properties As RepositoryItem
            Get
                Return _props
            End Get
        End Property

        Public Property ToolTip As String
            Get
                Return _tip
            End Get
            Set(value As String)
                _tip = If(value, "")
                Tips.SetToolTip(Inner, _tip)
                Tips.SetToolTip(Me, _tip)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(Inner Is Nothing, MyBase.Text, Inner.Text)
            End Get
            Set(value As String)
                If Inner Is Nothing Then MyBase.Text = value Else Inner.Text = value
            End Set
        End Property

        Public Overridable Property EditValue As Object
            Get
                Return CurValue
            End Get
            Set(v As Object)
                SetValue(v)
            End Set
        End Property

        ''' <summary>Stores a value, shows it and raises EditValueChanged when it differs.</summary>
        Protected Sub SetValue(v As Object, Optional show As Boolean = True)
            Dim changed = Not Object.Equals(CurValue, v)
            CurValue = v
            If show Then
                Updating = True
                Try
                    ShowValue()
                Finally
                    Updating = False
                End Try
            End If
            If changed Then OnEditValueChanged(EventArgs.Empty)
        End Sub
        Protected Overridable Sub ShowValue()
        End Sub
        Protected Overridable Sub OnEditValueChanged(e As EventArgs)
            RaiseEvent EditValueChanged(Me, e)
        End Sub

        ''' <summary>Applies the settings of Properties (read-only, appearance, ...) to the hosted control.</summary>
        Protected Overridable Sub ApplyProperties()
            Dim a = _props.Appearance
            Dim ro = _props.ReadOnly AndAlso _props.UseReadOnlyAppearance
            Inner.BackColor = If(a.Options.UseBackColor AndAlso Not a.BackColor.IsEmpty, a.BackColor, If(ro, SystemColors.Control, SystemColors.Window))
            Inner.ForeColor = If(a.Options.UseForeColor AndAlso Not a.ForeColor.IsEmpty, a.ForeColor, SystemColors.WindowText)
            If a.Options.UseFont AndAlso a.Font IsNot Nothing Then Inner.Font = a.Font
        End Sub

        Public Shadows Function Focus() As Boolean
            Return Inner.Focus()
        End Function
        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Inner.Focus()
        End Sub
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ApplyProperties()
        End Sub
    End Class

    Public Class TextEdit
        Inherits BaseEdit
        Protected ReadOnly Box As TextBox
        Public Sub New()
            Me.New(New RepositoryItemTextEdit, New TextBox)
        End Sub
        Protected Sub New(props As RepositoryItemTextEdit, box As TextBox)
            MyBase.New(props, box)
            Me.Box = box
            ApplyProperties()
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemTextEdit)
            End Get
        End Property
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not Updating Then SetValue(Box.Text, False)
        End Sub
        Protected Overrides Sub ShowValue()
            Box.Text = If(TypeOf CurValue Is String, CStr(CurValue), Properties.DisplayFormat.Format(CurValue))
        End Sub
        Protected Overrides Sub ApplyProperties()
            MyBase.ApplyProperties()
            Box.ReadOnly = Properties.ReadOnly
            ' In DevExpress a MaxLength of 0 means no limit. Here it falls back to the TextBox
            ' default cap of 32767 characters.
            Box.MaxLength = If(Properties.MaxLength > 0, Properties.MaxLength, 32767)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit
        Public Sub New()
            MyBase.New(New RepositoryItemMemoEdit, New TextBox With {.Multiline = True, .AcceptsReturn = True, .ScrollBars = ScrollBars.Vertical})
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemMemoEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoEdit)
            End Get
        End Property
    End Class

    ''' <summary>Pick-list editor: shows DisplayMember, EditValue is the ValueMember of the picked row.</summary>
    Public Class LookUpEdit
        Inherits BaseEdit
        Private ReadOnly Combo As ComboBox
        Private _rows As IList
        Public Sub New()
            MyBase.New(New RepositoryItemLookUpEdit, New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDown})
            Combo = DirectCast(Inner, ComboBox)
            ' Typed keys are swallowed, so the text can neither be edited nor used to search the
            ' list. DevExpress's LookUpEdit searches its rows as the user types.
            AddHandler Combo.KeyPress, Sub(s, e) e.Handled = True
            AddHandler Combo.DropDown, Sub() Fill()
            AddHandler Combo.SelectionChangeCommitted, Sub()
                                                           If Updating OrElse _rows Is Nothing OrElse Combo.SelectedIndex < 0 Then Return
                                                           SetValue(RepositoryItemLookUpEdit.Field(_rows(Combo.SelectedIndex), Properties.ValueMember))
                                                       End Sub
            AddHandler Combo.KeyDown, Sub(s, e)
                                          If (e.KeyCode = Keys.Delete OrElse e.KeyCode = Keys.Back) AndAlso Not Properties.ReadOnly Then SetValue(Nothing)
                                      End Sub
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemLookUpEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemLookUpEdit)
            End Get
        End Property
        Public Function GetSelectedDataRow() As Object
            Return Properties.GetDataSourceRowByKeyValue(CurValue)
        End Function
        Public Overrides Property Text As String
            Get
                Return Properties.GetDisplayText(CurValue)
            End Get
            Set(value As String)
            End Set
        End Property
        Private Sub Fill()
            Updating = True
            Try
                _rows = Properties.Rows()
                Combo.BeginUpdate()
                Combo.Items.Clear()
                For Each r In _rows
                    Combo.Items.Add(If(RepositoryItemLookUpEdit.Field(r, If(Properties.DisplayMember = "", Properties.ValueMember, Properties.DisplayMember)), "").ToString())
                Next
                Combo.EndUpdate()
                ShowValue()
            Finally
                Updating = False
            End Try
        End Sub
        Protected Overrides Sub ShowValue()
            If _rows Is Nothing Then Fill() : Return
            Dim i = Properties.IndexOfValue(CurValue)
            If i >= Combo.Items.Count Then Fill() : Return
            Combo.SelectedIndex = i
            If i < 0 Then Combo.Text = If(CurValue Is Nothing OrElse CurValue Is DBNull.Value, Properties.NullText, "")
        End Sub
        Protected Overrides Sub ApplyProperties()
            If Combo Is Nothing Then Return
            MyBase.ApplyProperties()
            Combo.Enabled = Not Properties.ReadOnly
            Fill()
        End Sub
    End Class

    Public Class ComboBoxEdit
        Inherits BaseEdit
        Private ReadOnly Combo As ComboBox
        Public Event SelectedIndexChanged As EventHandler
        Public Sub New()
            MyBase.New(New RepositoryItemComboBox, New ComboBox)
            Combo = DirectCast(Inner, ComboBox)
            AddHandler Combo.SelectedIndexChanged, Sub(s, e)
                                                       If Updating Then Return
                                                       SetValue(Combo.SelectedItem, False)
                                                       RaiseEvent SelectedIndexChanged(Me, e)
                                                   End Sub
            AddHandler Combo.TextChanged, Sub()
                                              If Not Updating AndAlso Combo.SelectedIndex < 0 Then SetValue(Combo.Text, False)
                                          End Sub
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemComboBox)
            End Get
        End Property
        Public Property SelectedIndex As Integer
            Get
                Return Combo.SelectedIndex
            End Get
            Set(v As Integer)
                Combo.SelectedIndex = v
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            Dim i = Combo.Items.IndexOf(If(CurValue, New Object))
            Combo.SelectedIndex = i
            If i < 0 AndAlso Combo.DropDownStyle <> ComboBoxStyle.DropDownList Then Combo.Text = If(CurValue, "").ToString()
        End Sub
        Protected Overrides Sub ApplyProperties()
            If Combo Is Nothing Then Return
            MyBase.ApplyProperties()
            Updating = True
            Try
                Combo.DropDownStyle = If(Properties.TextEditStyle = TextEditStyles.Standard, ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                Combo.Items.Clear()
                For Each i In Properties.Items
                    Combo.Items.Add(i)
                Next
                Combo.Enabled = Not Properties.ReadOnly
                ShowValue()
            Finally
                Updating = False
            End Try
        End Sub
    End Class

    ''' <summary>Date editor: a DateTimePicker whose check box is off when EditValue is Nothing.</summary>
    Public Class DateEdit
        Inherits BaseEdit
        Private ReadOnly Picker As DateTimePicker
        Public Sub New()
            MyBase.New(New RepositoryItemDateEdit, New DateTimePicker With {.ShowCheckBox = True, .Checked = False, .Format = DateTimePickerFormat.Custom})
            Picker = DirectCast(Inner, DateTimePicker)
            AddHandler Picker.ValueChanged, Sub()
                                                If Not Updating Then SetValue(If(Picker.Checked, CObj(Picker.Value), Nothing), False)
                                            End Sub
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemDateEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemDateEdit)
            End Get
        End Property
        Public Overrides Property EditValue As Object
            Get
                Return CurValue
            End Get
            Set(v As Object)
                If v Is DBNull.Value Then v = Nothing
                If v IsNot Nothing AndAlso Not TypeOf v Is Date Then v = Convert.ToDateTime(v)
                SetValue(v)
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            If TypeOf CurValue Is Date Then
                Dim d = CDate(CurValue)
                If d < Picker.MinDate Then d = Picker.MinDate
                If d > Picker.MaxDate Then d = Picker.MaxDate
                Picker.Value = d
                Picker.Checked = True
            Else
                Picker.Checked = False
            End If
        End Sub
        Protected Overrides Sub ApplyProperties()
            If Picker Is Nothing Then Return
            MyBase.ApplyProperties()
            Picker.Enabled = Not Properties.ReadOnly
            Dim f = Properties.DisplayFormat.FormatString, dtf = CultureInfo.CurrentCulture.DateTimeFormat
            Picker.CustomFormat = If(f = "g", dtf.ShortDatePattern & " " & dtf.ShortTimePattern, If(f = "" OrElse f = "d", dtf.ShortDatePattern, f))
        End Sub
    End Class

    Public Class SpinEdit
        Inherits BaseEdit
        Private ReadOnly Spin As NumericUpDown
        Public Sub New()
            MyBase.New(New RepositoryItemSpinEdit, New NumericUpDown With {.Minimum = Decimal.MinValue, .Maximum = Decimal.MaxValue})
            Spin = DirectCast(Inner, NumericUpDown)
            AddHandler Spin.ValueChanged, Sub()
                                              If Not Updating Then SetValue(Spin.Value, False)
                                          End Sub
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemSpinEdit)
            End Get
        End Property
        Public Property Value As Decimal
            Get
                Return Spin.Value
            End Get
            Set(v As Decimal)
                EditValue = v
            End Set
        End Property
        Public Overrides Property EditValue As Object
            Get
                Return CurValue
            End Get
            Set(v As Object)
                SetValue(If(v Is Nothing OrElse v Is DBNull.Value, Nothing, CObj(Convert.ToDecimal(v))))
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            Dim d = If(CurValue Is Nothing, 0D, CDec(CurValue))
            Spin.Value = Math.Min(Math.Max(d, Spin.Minimum), Spin.Maximum)
        End Sub
        Protected Overrides Sub ApplyProperties()
            If Spin Is Nothing Then Return
            MyBase.ApplyProperties()
            Dim p = Properties
            Spin.ReadOnly = p.ReadOnly : Spin.Increment = If(p.ReadOnly, 0, 1)
            Spin.DecimalPlaces = If(p.IsFloatValue, 2, 0)
            If p.MinValue <> 0 OrElse p.MaxValue <> 0 Then Spin.Minimum = p.MinValue : Spin.Maximum = p.MaxValue
        End Sub
    End Class

    Public Class CheckEdit
        Inherits BaseEdit
        Private ReadOnly Box As CheckBox
        Public Sub New()
            MyBase.New(New RepositoryItemCheckEdit, New CheckBox)
            Box = DirectCast(Inner, CheckBox)
            CurValue = False
            AddHandler Box.CheckedChanged, Sub(s, e)
                                               If Not Updating Then SetValue(Box.Checked, False)
                                           End Sub
        End Sub
        Public Shadows ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemCheckEdit)
            End Get
        End Property
        Public Property Checked As Boolean
            Get
                Return Box.Checked
            End Get
            Set(v As Boolean)
                EditValue = v
            End Set
        End Property
        Public Overrides Property EditValue As Object
            Get
                Return CurValue
            End Get
            Set(v As Object)
                SetValue(v IsNot Nothing AndAlso v IsNot DBNull.Value AndAlso Convert.ToBoolean(v))
            End Set
        End Property
        Protected Overrides Sub ShowValue()
            Box.Checked = CBool(CurValue)
        End Sub
        Protected Overrides Sub ApplyProperties()
            If Box Is Nothing Then Return
            Dim a = Properties.Appearance
            a.ApplyTo(Box)
            Box.Text = Properties.Caption
            Box.AutoCheck = Not Properties.ReadOnly
        End Sub
    End Class

    Public Enum LabelAutoSizeMode
        [Default]
        None
        Horizontal
        Vertical
    End Enum

    Public Class LabelControl
        Inherits Label
        Private Shared ReadOnly Tips As New ToolTip
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object
        Public Property AutoSizeMode As LabelAutoSizeMode
        Public Sub New()
            AutoSize = True
            AddHandler Appearance.Changed, Sub() Appearance.ApplyTo(Me)
        End Sub
        Public Property ToolTip As String
            Get
                Return Tips.GetToolTip(Me)
            End Get
            Set(value As String)
                Tips.SetToolTip(Me, value)
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' Only None is acted on. Vertical, which in DevExpress keeps the width and wraps the
            ' text downward, gets the same WinForms auto-size as Default and Horizontal here, so
            ' long text stays on one line.
            If AutoSizeMode = LabelAutoSizeMode.None Then AutoSize = False
            Dim h = Appearance.TextOptions.HAlignment
            If Appearance.Options.UseTextOptions Then TextAlign = If(h = HorzAlignment.Center, ContentAlignment.MiddleCenter, If(h = HorzAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft))
        End Sub
    End Class

    Public Enum ImageAlignToText
        None
        LeftCenter
        LeftTop
        RightCenter
        TopCenter
        BottomCenter
    End Enum
    Public Class SimpleButtonImageOptions
        Public Property Image As Image
        Public Property ImageToTextAlignment As ImageAlignToText
    End Class

    Public Class SimpleButton
        Inherits Button
        Private Shared ReadOnly Tips As New ToolTip
        Public ReadOnly Property ImageOptions As New SimpleButtonImageOptions
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Property StyleController As Object
        Public Property ToolTip As String
            Get
                Return Tips.GetToolTip(Me)
            End Get
            Set(value As String)
                Tips.SetToolTip(Me, value)
            End Set
        End Property
        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            ' ImageOptions.ImageToTextAlignment is ignored and the image always goes before the
            ' text, while DevExpress places it by that setting. The image is also read only when
            ' the handle is created, so setting it afterwards has no effect here.
            If ImageOptions.Image IsNot Nothing Then Image = ImageOptions.Image : TextImageRelation = TextImageRelation.ImageBeforeText
        End Sub
    End Class

    ''' <summary>A horizontal line across the middle of its area.</summary>
    Public Class SeparatorControl
        Inherits Control
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
        Public Property LineColor As Color = SystemColors.ControlDark
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y = Padding.Top + (Height - Padding.Vertical) \ 2
            Using p As New Pen(LineColor)
                e.Graphics.DrawLine(p, Padding.Left, y, Width - Padding.Right - 1, y)
            End Using
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize
        Public Shadows Property BorderStyle As BorderStyles
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' BorderStyle reaches the panel only in EndInit, so a change made afterwards does not
            ' show. In DevExpress, setting it redraws the border at once.
            MyBase.BorderStyle = If(BorderStyle = BorderStyles.NoBorder, Windows.Forms.BorderStyle.None, Windows.Forms.BorderStyle.FixedSingle)
        End Sub
    End Class

    ''' <summary>A titled group; the title is hidden when ShowCaption is False.</summary>
    Public Class GroupControl
        Inherits Panel
        Implements ISupportInitialize
        Private _show As Boolean = True
        Public ReadOnly Property Appearance As New AppearanceObject
        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            MyBase.Padding = New Padding(2, 22, 2, 2)
        End Sub
        Public Property ShowCaption As Boolean
            Get
                Return _show
            End Get
            Set(v As Boolean)
                _show = v
                MyBase.Padding = New Padding(2, If(v, 22, 2), 2, 2)
                Invalidate()
            End Set
        End Property
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            If ShowCaption Then
                e.Graphics.FillRectangle(SystemBrushes.ControlLight, 1, 1, Width - 2, 20)
                TextRenderer.DrawText(e.Graphics, Text, Font, New Rectangle(6, 1, Width - 8, 20), ForeColor, TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
