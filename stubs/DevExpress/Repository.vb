' Stand-in for DevExpress: the Properties objects of the editors. Each setting acts on the
' WinForms control that the stand-in editor is built on.
Imports DevExpress.XtraEditors.Controls

Namespace DevExpress.XtraEditors.Repository
    Public Class RepositoryItem
        Implements ISupportInitialize

        Public ReadOnly Property Buttons As New EditorButtonCollection

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
    End Class

    Public Class AppearanceObject
        Private ReadOnly _owner As Control

        Friend Sub New(ByVal owner As Control)
            _owner = owner
        End Sub

        Public ReadOnly Property Options As New AppearanceOptions

        Public Property BackColor As Color
            Get
                Return _owner.BackColor
            End Get
            Set(ByVal value As Color)
                _owner.BackColor = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Protected ReadOnly Box As TextBox

        Friend Sub New(ByVal box As TextBox)
            Me.Box = box
            Appearance = New AppearanceObject(box)
        End Sub

        Public ReadOnly Property Appearance As AppearanceObject

        Public Property MaxLength As Integer
            Get
                Return Box.MaxLength
            End Get
            Set(ByVal value As Integer)
                Box.MaxLength = value
            End Set
        End Property

        Public Property CharacterCasing As CharacterCasing
            Get
                Return Box.CharacterCasing
            End Get
            Set(ByVal value As CharacterCasing)
                Box.CharacterCasing = value
            End Set
        End Property

        Public Property [ReadOnly] As Boolean
            Get
                Return Box.ReadOnly
            End Get
            Set(ByVal value As Boolean)
                Box.ReadOnly = value
            End Set
        End Property

        Public Property PasswordChar As Char
            Get
                Return Box.PasswordChar
            End Get
            Set(ByVal value As Char)
                Box.PasswordChar = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemMemoExEdit
        Inherits RepositoryItemTextEdit

        Friend Sub New(ByVal box As TextBox)
            MyBase.New(box)
        End Sub

        Public Property AcceptsReturn As Boolean
            Get
                Return Box.AcceptsReturn
            End Get
            Set(ByVal value As Boolean)
                Box.AcceptsReturn = value
            End Set
        End Property

        Public Property AcceptsTab As Boolean
            Get
                Return Box.AcceptsTab
            End Get
            Set(ByVal value As Boolean)
                Box.AcceptsTab = value
            End Set
        End Property

        ''' <summary>
        ''' Stored only, so no icon appears in the box, unlike DevExpress, where this shows one in
        ''' the editor.
        ''' </summary>
        Public Property ShowIcon As Boolean
    End Class

    Public Class RepositoryItemComboBox
        Inherits RepositoryItem
        Private ReadOnly _combo As ComboBox

        Friend Sub New(ByVal combo As ComboBox)
            _combo = combo
        End Sub

        Public ReadOnly Property Items As ComboBox.ObjectCollection
            Get
                Return _combo.Items
            End Get
        End Property

        Public Property Sorted As Boolean
            Get
                Return _combo.Sorted
            End Get
            Set(ByVal value As Boolean)
                _combo.Sorted = value
            End Set
        End Property

        Public Property DropDownRows As Integer
            Get
                Return _combo.MaxDropDownItems
            End Get
            Set(ByVal value As Integer)
                _combo.MaxDropDownItems = value
            End Set
        End Property

        ''' <summary>DisableTextEditor keeps the user from typing; the text is chosen from the list.</summary>
        Public Property TextEditStyle As TextEditStyles
    End Class

    Public Class RepositoryItemCheckedComboBoxEdit
        Inherits RepositoryItem

        Friend Sub New(ByVal items As CheckedListBoxItemCollection)
            Me.Items = items
        End Sub

        Public ReadOnly Property Items As CheckedListBoxItemCollection
        Public Property PopupSizeable As Boolean
        ''' <summary>
        ''' These three are only stored: the list gets no Select All item, no close button and no
        ''' resizing, all of which the DevExpress popup offers when they are set.
        ''' </summary>
        Public Property SelectAllItemVisible As Boolean
        Public Property ShowPopupCloseButton As Boolean
    End Class

    Public Class RepositoryItemPopupContainerEdit
        Inherits RepositoryItem
        Private _popupControl As PopupContainerControl

        ''' <summary>The panel that the edit drops down; it stays hidden until then.</summary>
        Public Property PopupControl As PopupContainerControl
            Get
                Return _popupControl
            End Get
            Set(ByVal value As PopupContainerControl)
                _popupControl = value
                If value IsNot Nothing Then value.Visible = False
            End Set
        End Property
    End Class

    Public Class RepositoryItemRadioGroup
        Inherits RepositoryItem

        Public ReadOnly Property Items As New RadioGroupItemCollection
    End Class

    Public Class RepositoryItemSpinEdit
        Inherits RepositoryItem
        Private ReadOnly _spin As NumericUpDown

        Friend Sub New(ByVal spin As NumericUpDown)
            _spin = spin
        End Sub

        Public Property MinValue As Decimal
            Get
                Return _spin.Minimum
            End Get
            Set(ByVal value As Decimal)
                _spin.Minimum = value
            End Set
        End Property

        Public Property MaxValue As Decimal
            Get
                Return _spin.Maximum
            End Get
            Set(ByVal value As Decimal)
                _spin.Maximum = value
            End Set
        End Property
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItem

        ''' <summary>
        ''' Stored only, so the picker never lets the user clear the date, which DevExpress allows
        ''' when this is True.
        ''' </summary>
        Public Property AllowNullInput As DevExpress.Utils.DefaultBoolean
        Public ReadOnly Property VistaTimeProperties As New RepositoryItem
    End Class

    Public Class RepositoryItemColorEdit
        Inherits RepositoryItem

        ''' <summary>Lets the colour dialog define custom colours.</summary>
        Public Property ShowCustomColors As Boolean = True
    End Class

    Public Class RepositoryItemCheckEdit
        Inherits RepositoryItem
        Private ReadOnly _check As CheckBox

        Friend Sub New(ByVal check As CheckBox)
            _check = check
        End Sub

        Public Property Caption As String
            Get
                Return _check.Text
            End Get
            Set(ByVal value As String)
                _check.Text = value
            End Set
        End Property

        ''' <summary>Far puts the check box after its caption.</summary>
        Public Property GlyphAlignment As DevExpress.Utils.HorzAlignment
            Get
                Return If(_check.CheckAlign = ContentAlignment.MiddleRight, DevExpress.Utils.HorzAlignment.Far, DevExpress.Utils.HorzAlignment.Near)
            End Get
            Set(ByVal value As DevExpress.Utils.HorzAlignment)
                _check.CheckAlign = If(value = DevExpress.Utils.HorzAlignment.Far, ContentAlignment.MiddleRight, ContentAlignment.MiddleLeft)
            End Set
        End Property
    End Class
End Namespace
