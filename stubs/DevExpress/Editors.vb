' Stand-in for DevExpress XtraEditors: the forms, buttons, labels, panels and the simple editors,
' each built on the nearest WinForms control.
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    Friend Module Tips
        Friend ReadOnly Tip As New ToolTip

        Friend Sub SetTip(ByVal control As Control, ByVal text As String)
            Tip.SetToolTip(control, text)
        End Sub
    End Module

    Public Class XtraForm
        Inherits Form
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Property ToolTip As String
            Get
                Return Tip.GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetTip(Me, value)
            End Set
        End Property
    End Class

    Public Class LabelControl
        Inherits Label

        Public Sub New()
            AutoSize = True
        End Sub
    End Class

    Public Class PanelControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PopupContainerControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class TextEdit
        Inherits TextBox
        Private ReadOnly _properties As RepositoryItemTextEdit

        Public Sub New()
            _properties = CreateProperties()
        End Sub

        Protected Overridable Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemTextEdit(Me)
        End Function

        Public ReadOnly Property Properties As RepositoryItemTextEdit
            Get
                Return _properties
            End Get
        End Property

        ''' <summary>
        ''' Always hands back the Text string, so a number or date set here reads back as a string,
        ''' whereas DevExpress TextEdit returns the object that was set until the user edits the
        ''' text.
        ''' </summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        ''' <summary>
        ''' True while the box has the keyboard focus, also while a dialog opened from its form is
        ''' shown and until the focus is back (Mono gives it back only after the dialog has closed).
        ''' </summary>
        Public ReadOnly Property EditorContainsFocus As Boolean
            Get
                Return Focused OrElse (FindForm() IsNot Nothing AndAlso FindForm().ActiveControl Is Me)
            End Get
        End Property

        ''' <summary>Enter moves the focus to the next control instead of into the text.</summary>
        Public Property EnterMoveNextControl As Boolean

        Public Property ToolTip As String
            Get
                Return Tip.GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetTip(Me, value)
            End Set
        End Property

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If EnterMoveNextControl AndAlso e.KeyCode = Keys.Enter AndAlso Parent IsNot Nothing Then
                Parent.SelectNextControl(Me, True, True, True, True)
                e.Handled = True
                e.SuppressKeyPress = True
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

    Public Class MemoEdit
        Inherits TextEdit

        Public Sub New()
            Multiline = True
            AcceptsReturn = True
            ScrollBars = System.Windows.Forms.ScrollBars.Both
            WordWrap = True
        End Sub
    End Class

    ''' <summary>
    ''' A single-line box with no popup here, whereas the DevExpress MemoExEdit drops down a window
    ''' for editing its multi-line text.
    ''' </summary>
    Public Class MemoExEdit
        Inherits TextEdit

        Protected Overrides Function CreateProperties() As RepositoryItemTextEdit
            Return New RepositoryItemMemoExEdit(Me)
        End Function

        Public Shadows ReadOnly Property Properties As RepositoryItemMemoExEdit
            Get
                Return DirectCast(MyBase.Properties, RepositoryItemMemoExEdit)
            End Get
        End Property
    End Class

    Public Class ComboBoxEdit
        Inherits ComboBox
        Private ReadOnly _properties As RepositoryItemComboBox

        Public Sub New()
            _properties = New RepositoryItemComboBox(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemComboBox
            Get
                Return _properties
            End Get
        End Property

        ''' <summary>The text; set in code, it stays even when no item holds it.</summary>
        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If Properties.TextEditStyle <> DevExpress.XtraEditors.Controls.TextEditStyles.Standard Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub
    End Class

    ''' <summary>A number box; Value stays within Properties.MinValue and MaxValue.</summary>
    Public Class SpinEdit
        Inherits NumericUpDown
        Private ReadOnly _properties As RepositoryItemSpinEdit

        Public Sub New()
            ' The whole Integer range stands in for no limit, so Properties.MinValue and MaxValue
            ' read as Integer.MinValue and Integer.MaxValue here, while in DevExpress both are 0
            ' by default, which means the value is not limited.
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
            _properties = New RepositoryItemSpinEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemSpinEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                Value = Math.Min(Maximum, Math.Max(Minimum, CDec(v)))
            End Set
        End Property
    End Class

    ''' <summary>A date picker whose EditValue is Nothing until a date is set or picked; DateTime is the date it shows.</summary>
    Public Class DateEdit
        Inherits DateTimePicker
        Private _editValue As Object

        Public ReadOnly Property Properties As New RepositoryItemDateEdit

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(ByVal v As Object)
                _editValue = v
                If v IsNot Nothing Then Value = CDate(v)
            End Set
        End Property

        ''' <summary>
        ''' Returns the picker's date even while EditValue is Nothing, where DevExpress gives
        ''' DateTime.MinValue.
        ''' </summary>
        Public ReadOnly Property DateTime As Date
            Get
                Return Value
            End Get
        End Property

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            _editValue = Value
            MyBase.OnValueChanged(e)
        End Sub
    End Class

    ''' <summary>Shows its colour; a click opens a colour dialog to pick another.</summary>
    Public Class ColorEdit
        Inherits Button
        Private _color As Color = Color.Black

        Public ReadOnly Property Properties As New RepositoryItemColorEdit

        Public Property EditValue As Object
            Get
                Return _color
            End Get
            Set(ByVal v As Object)
                _color = CType(v, Color)
                BackColor = _color
                ForeColor = If(_color.GetBrightness() < 0.5, Color.White, Color.Black)
                Text = ColorTranslator.ToHtml(_color)
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Using dialog As New ColorDialog With {.Color = _color, .AllowFullOpen = Properties.ShowCustomColors}
                If dialog.ShowDialog(Me) = DialogResult.OK Then EditValue = dialog.Color
            End Using
        End Sub
    End Class

    Public Class CheckEdit
        Inherits CheckBox
        Private ReadOnly _properties As RepositoryItemCheckEdit

        Public Sub New()
            _properties = New RepositoryItemCheckEdit(Me)
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckEdit
            Get
                Return _properties
            End Get
        End Property

        Public Property EditValue As Object
            Get
                Return Checked
            End Get
            Set(ByVal v As Object)
                Checked = CBool(v)
            End Set
        End Property
    End Class

    Public Class CheckButton
        Inherits CheckBox

        Public Sub New()
            Appearance = System.Windows.Forms.Appearance.Button
            TextAlign = ContentAlignment.MiddleCenter
        End Sub

        Public Property ToolTip As String
            Get
                Return Tip.GetToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetTip(Me, value)
            End Set
        End Property
    End Class

    Public Class PictureEdit
        Inherits PictureBox

        Public Sub New()
            SizeMode = PictureBoxSizeMode.Zoom
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Public ReadOnly Property Properties As New RepositoryItem
    End Class

    Public Class ListBoxControl
        Inherits ListBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>The selected item itself, as the list has no data source.</summary>
        Public Shadows ReadOnly Property SelectedValue As Object
            Get
                Return SelectedItem
            End Get
        End Property
    End Class
End Namespace
