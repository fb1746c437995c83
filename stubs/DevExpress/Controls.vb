' Stand-in for DevExpress: the helper types that the designers of MultiLJ's forms name
' (editor buttons, list items, event arguments and enumerations).

Namespace DevExpress.Utils
    Public Enum DefaultBoolean
        [Default]
        [True]
        [False]
    End Enum

    Public Enum HorzAlignment
        [Default]
        Near
        Center
        Far
    End Enum
End Namespace

Namespace DevExpress.XtraEditors.Controls
    ''' <summary>
    ''' This stub has only three button kinds; DevExpress's ButtonPredefines also has many others,
    ''' such as Close, Delete, OK, Plus and Minus.
    ''' </summary>
    Public Enum ButtonPredefines
        Glyph
        Combo
        Ellipsis
    End Enum

    Public Enum TextEditStyles
        Standard
        DisableTextEditor
        HideTextEditor
    End Enum

    ''' <summary>A drop-down button of an editor; the stand-in editors draw their own.</summary>
    Public Class EditorButton
        Public Property Kind As ButtonPredefines

        Public Sub New()
            Me.New(ButtonPredefines.Combo)
        End Sub

        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
    End Class

    Public Class EditorButtonCollection
        Inherits System.Collections.ObjectModel.Collection(Of EditorButton)

        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class

    Public Class RadioGroupItem
        Public Property Value As Object
        Public Property Description As String

        Public Sub New(ByVal value As Object, ByVal description As String)
            Me.Value = value
            Me.Description = description
        End Sub
    End Class

    Public Class RadioGroupItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadioGroupItem)

        Friend Event Changed As EventHandler

        Public Sub AddRange(ByVal items As RadioGroupItem())
            For Each item As RadioGroupItem In items
                Add(item)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RadioGroupItem)
            MyBase.InsertItem(index, item)
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>An item of a checked list: its value, shown as text, and its check state.</summary>
    Public Class CheckedListBoxItem
        Private _checkState As CheckState
        Friend Owner As CheckedListBoxItemCollection

        Public Property Value As Object

        Public Sub New(ByVal value As Object)
            Me.New(value, CheckState.Unchecked)
        End Sub

        Public Sub New(ByVal value As Object, ByVal state As CheckState)
            Me.Value = value
            _checkState = state
        End Sub

        Public Property CheckState As CheckState
            Get
                Return _checkState
            End Get
            Set(ByVal state As CheckState)
                _checkState = state
                If Owner IsNot Nothing Then Owner.OnStateChanged(Me)
            End Set
        End Property

        ''' <summary>Sets the state as the user's click did, without telling the owner.</summary>
        Friend Sub SetStateQuietly(ByVal state As CheckState)
            _checkState = state
        End Sub

        Public Overrides Function ToString() As String
            Return If(Value Is Nothing, "", Value.ToString())
        End Function
    End Class

    ''' <summary>
    ''' Items of a checked list, reached by index or by value. With Sorted set, each added item
    ''' goes to its place in the order of the values' text.
    ''' </summary>
    Public Class CheckedListBoxItemCollection
        Inherits System.Collections.ObjectModel.Collection(Of CheckedListBoxItem)

        Friend Sorted As Boolean
        Friend Event ListChanged As EventHandler
        Friend Event StateChanged(ByVal item As CheckedListBoxItem)

        Default Public Overloads ReadOnly Property Item(ByVal itemValue As String) As CheckedListBoxItem
            Get
                For Each it As CheckedListBoxItem In Me
                    If it.ToString() = itemValue Then Return it
                Next
                Return Nothing
            End Get
        End Property

        Public Overloads Sub Add(ByVal value As Object, ByVal state As CheckState)
            Add(New CheckedListBoxItem(value, state))
        End Sub

        Public Sub AddRange(ByVal items As CheckedListBoxItem())
            For Each it As CheckedListBoxItem In items
                Add(it)
            Next
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As CheckedListBoxItem)
            If Sorted Then
                index = 0
                While index < Count AndAlso String.Compare(Me(index).ToString(), item.ToString(), StringComparison.CurrentCulture) <= 0
                    index += 1
                End While
            End If
            item.Owner = Me
            MyBase.InsertItem(index, item)
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            MyBase.RemoveItem(index)
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            RaiseEvent ListChanged(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnStateChanged(ByVal item As CheckedListBoxItem)
            RaiseEvent StateChanged(item)
        End Sub
    End Class

    ''' <summary>Raised after the user changed the check of the item at Index.</summary>
    Public Class ItemCheckEventArgs
        Inherits EventArgs

        Public ReadOnly Property Index As Integer
        Public ReadOnly Property State As CheckState

        Public Sub New(ByVal index As Integer, ByVal state As CheckState)
            Me.Index = index
            Me.State = state
        End Sub
    End Class

    Public Delegate Sub ItemCheckEventHandler(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
End Namespace
