' Stand-in for DevExpress XtraEditors: the checked list, the radio group and the two drop-down
' edits, built on CheckedListBox, RadioButton and ToolStripDropDown.
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository

Namespace DevExpress.XtraEditors
    ''' <summary>
    ''' A checked list of CheckedListBoxItem. ItemCheck is raised only after the user changes a
    ''' check, with the item already holding its new state; never for changes made in code.
    ''' </summary>
    Public Class CheckedListBoxControl
        Inherits CheckedListBox
        Implements ISupportInitialize

        Private ReadOnly _items As New CheckedListBoxItemCollection
        Private _syncing As Boolean

        Public Shadows Event ItemCheck As ItemCheckEventHandler

        Public Sub New()
            AddHandler _items.ListChanged, AddressOf Rebuild
            AddHandler _items.StateChanged, AddressOf ShowState
        End Sub

        Public Shadows ReadOnly Property Items As CheckedListBoxItemCollection
            Get
                Return _items
            End Get
        End Property

        Public Property SortOrder As SortOrder
            Get
                Return If(_items.Sorted, SortOrder.Ascending, SortOrder.None)
            End Get
            Set(ByVal value As SortOrder)
                _items.Sorted = (value = SortOrder.Ascending)
            End Set
        End Property

        ''' <summary>The values of the checked items.</summary>
        Public Shadows ReadOnly Property CheckedItems As List(Of Object)
            Get
                Return (From it In _items Where it.CheckState = CheckState.Checked Select it.Value).ToList()
            End Get
        End Property

        Private Sub Rebuild(ByVal sender As Object, ByVal e As EventArgs)
            _syncing = True
            BeginUpdate()
            Try
                MyBase.Items.Clear()
                For Each it As CheckedListBoxItem In _items
                    MyBase.Items.Add(it, it.CheckState)
                Next
            Finally
                EndUpdate()
                _syncing = False
            End Try
        End Sub

        Private Sub ShowState(ByVal item As CheckedListBoxItem)
            _syncing = True
            Try
                SetItemCheckState(_items.IndexOf(item), item.CheckState)
            Finally
                _syncing = False
            End Try
        End Sub

        Protected Overrides Sub OnItemCheck(ByVal ice As System.Windows.Forms.ItemCheckEventArgs)
            If _syncing Then Return
            _items(ice.Index).SetStateQuietly(ice.NewValue)
            RaiseEvent ItemCheck(Me, New ItemCheckEventArgs(ice.Index, ice.NewValue))
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            If _syncing Then Return
            MyBase.OnSelectedIndexChanged(e)
            OnSelectedValueChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' One radio button per item. EditValue holds the chosen item's Value and SelectedIndex its
    ''' position; setting either moves both and raises EditValueChanged.
    ''' </summary>
    Public Class RadioGroup
        Inherits Panel
        Private _editValue As Object

        Public ReadOnly Property Properties As New RepositoryItemRadioGroup
        ''' <summary>
        ''' Only EditValueChanged is raised here, while DevExpress editors also raise
        ''' EditValueChanging before the change, and a handler there can cancel it.
        ''' </summary>
        Public Event EditValueChanged As EventHandler

        Public Sub New()
            BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            AddHandler Properties.Items.Changed, AddressOf Rebuild
        End Sub

        Public Property EditValue As Object
            Get
                Return _editValue
            End Get
            Set(ByVal value As Object)
                If Object.Equals(value, _editValue) Then Return
                _editValue = value
                Dim index As Integer = SelectedIndex
                For i As Integer = 0 To Controls.Count - 1
                    DirectCast(Controls(i), RadioButton).Checked = (i = index)
                Next
                RaiseEvent EditValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Property SelectedIndex As Integer
            Get
                For i As Integer = 0 To Properties.Items.Count - 1
                    If Object.Equals(Properties.Items(i).Value, _editValue) Then Return i
                Next
                Return -1
            End Get
            Set(ByVal value As Integer)
                EditValue = If(value < 0, Nothing, Properties.Items(value).Value)
            End Set
        End Property

        Private Sub Rebuild(ByVal sender As Object, ByVal e As EventArgs)
            Controls.Clear()
            For i As Integer = 0 To Properties.Items.Count - 1
                Dim item As RadioGroupItem = Properties.Items(i)
                Dim button As New RadioButton With {.Text = item.Description, .Location = New Point(4, 2 + i * 22), .AutoSize = True,
                                                    .Checked = Object.Equals(item.Value, _editValue)}
                AddHandler button.CheckedChanged, Sub(s, a) If DirectCast(s, RadioButton).Checked Then EditValue = item.Value
                Controls.Add(button)
            Next
        End Sub
    End Class

    ''' <summary>A read-only text with a button that drops down the control that PopupContent gives.</summary>
    Public MustInherit Class PopupBaseEdit
        Inherits UserControl
        Private ReadOnly _box As New TextBox With {.ReadOnly = True, .Dock = DockStyle.Fill, .BackColor = SystemColors.Window}
        Private ReadOnly _button As New Button With {.Text = "v", .Dock = DockStyle.Right, .Width = 20}
        Private ReadOnly _dropDown As New ToolStripDropDown
        Private _hosted As Control

        Public Sub New()
            Controls.Add(_box)
            Controls.Add(_button)
            AddHandler _button.Click, AddressOf ShowPopup
        End Sub

        Protected MustOverride Function PopupContent() As Control

        Private Sub ShowPopup(ByVal sender As Object, ByVal e As EventArgs)
            Dim content As Control = PopupContent()
            If content Is Nothing Then Return
            If _hosted IsNot content Then
                _dropDown.Items.Clear()
                _dropDown.Items.Add(New ToolStripControlHost(content) With {.AutoSize = False, .Size = content.Size})
                _hosted = content
            End If
            content.Visible = True
            _dropDown.Show(Me, New Point(0, Height))
        End Sub

        <Browsable(True)>
        Public Overrides Property Text As String
            Get
                Return _box.Text
            End Get
            Set(ByVal value As String)
                _box.Text = value
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Text
            End Get
            Set(ByVal value As Object)
                Text = If(value Is Nothing, "", value.ToString())
            End Set
        End Property

        Public Property ToolTip As String
            Get
                Return Tip.GetToolTip(_box)
            End Get
            Set(ByVal value As String)
                SetTip(_box, value)
                SetTip(_button, value)
            End Set
        End Property
    End Class

    Public Class PopupContainerEdit
        Inherits PopupBaseEdit

        Public ReadOnly Property Properties As New RepositoryItemPopupContainerEdit

        Protected Overrides Function PopupContent() As Control
            Return Properties.PopupControl
        End Function
    End Class

    ''' <summary>Drops down a checked list of its items; the text lists the checked ones.</summary>
    Public Class CheckedComboBoxEdit
        Inherits PopupBaseEdit
        Private ReadOnly _list As New CheckedListBoxControl With {.CheckOnClick = True, .Height = 80}
        Private ReadOnly _properties As RepositoryItemCheckedComboBoxEdit

        Public Sub New()
            _properties = New RepositoryItemCheckedComboBoxEdit(_list.Items)
            AddHandler _list.Items.StateChanged, Sub(item) ShowChecked()
            ' The text follows every click at once, while DevExpress takes the checked items into
            ' the edit's value only when the popup closes.
            AddHandler _list.ItemCheck, Sub(s, e) ShowChecked()
        End Sub

        Public ReadOnly Property Properties As RepositoryItemCheckedComboBoxEdit
            Get
                Return _properties
            End Get
        End Property

        Private Sub ShowChecked()
            Text = String.Join(", ", _list.CheckedItems)
        End Sub

        Protected Overrides Function PopupContent() As Control
            ' In the edit's font, wide enough for the longest item beside its check box.
            _list.Font = Font
            _list.Width = (From it In _list.Items Select TextRenderer.MeasureText(it.ToString(), _list.Font).Width).DefaultIfEmpty(150).Max() + 30
            Return _list
        End Function
    End Class
End Namespace
