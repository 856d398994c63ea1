' Stand-in for the VB6 migration runtime (VBLibrary): VB6-style list and combo boxes.
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>An entry of a list: its text and its ItemData number.</summary>
    Friend Class VB6ListItem
        Public Text As String
        Public Data As Integer

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Friend Module ListHelper
        Friend Function AddItem(items As IList, sorted As Boolean, item As String, index As Object) As Integer
            Dim it As New VB6ListItem With {.Text = item}
            If index IsNot Nothing AndAlso Not TypeOf index Is System.Reflection.Missing AndAlso CInt(index) >= 0 AndAlso Not sorted Then
                items.Insert(CInt(index), it)
                Return CInt(index)
            End If
            Return items.Add(it)
        End Function

        Friend Function Text(items As IList, i As Integer) As String
            If i < 0 OrElse i >= items.Count Then Return ""
            Return items(i).ToString()
        End Function

        Friend Function GetData(items As IList, i As Integer) As Integer
            Dim it = TryCast(items(i), VB6ListItem)
            Return If(it Is Nothing, 0, it.Data)
        End Function

        Friend Sub SetData(items As IList, i As Integer, value As Integer)
            Dim it = TryCast(items(i), VB6ListItem)
            If it Is Nothing Then
                it = New VB6ListItem With {.Text = items(i).ToString()}
                items(i) = it
            End If
            it.Data = value
        End Sub
    End Module

    Public Class VB6ComboBox
        Inherits ComboBox

        Private mNewIndex As Integer = -1

        ''' <summary>
        ''' vbComboSimple is not supported in this stub: any value other than vbComboDropdownList
        ''' gives a drop-down combo and reads back as vbComboDropdown. VB6 shows a simple combo with
        ''' its list always open.
        ''' </summary>
        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Return If(DropDownStyle = ComboBoxStyle.DropDownList, VBRUN.ComboBoxConstants.vbComboDropdownList, VBRUN.ComboBoxConstants.vbComboDropdown)
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                DropDownStyle = If(value = VBRUN.ComboBoxConstants.vbComboDropdownList, ComboBoxStyle.DropDownList, ComboBoxStyle.DropDown)
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return ListHelper.GetData(Items, Index)
            End Get
            Set(value As Integer)
                ListHelper.SetData(Items, Index, value)
            End Set
        End Property

        Public Property List(Index As Integer) As String
            Get
                Return ListHelper.Text(Items, Index)
            End Get
            Set(value As String)
                Items(Index) = New VB6ListItem With {.Text = value, .Data = ListHelper.GetData(Items, Index)}
            End Set
        End Property

        Public Sub AddItem(Item As String, Optional Index As Object = Nothing)
            mNewIndex = ListHelper.AddItem(Items, Sorted, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub

        ''' <summary>VB6: Click is raised when the selection changes (by the user or by code), not by a mouse click.</summary>
        Protected Overrides Sub OnClick(e As EventArgs)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 Then MyBase.OnClick(e)
        End Sub
    End Class

    Public Class VB6ListBox
        Inherits ListBox

        Private mNewIndex As Integer = -1

        Public Property List(Index As Integer) As String
            Get
                Return ListHelper.Text(Items, Index)
            End Get
            Set(value As String)
                Items(Index) = New VB6ListItem With {.Text = value, .Data = ListHelper.GetData(Items, Index)}
            End Set
        End Property

        Public Property Selected(Index As Integer) As Boolean
            Get
                Return GetSelected(Index)
            End Get
            Set(value As Boolean)
                SetSelected(Index, value)
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return ListHelper.GetData(Items, Index)
            End Get
            Set(value As Integer)
                ListHelper.SetData(Items, Index, value)
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return SelectedIndices.Count
            End Get
        End Property

        Public Sub AddItem(Item As String, Optional Index As Object = Nothing)
            mNewIndex = ListHelper.AddItem(Items, Sorted, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    ''' <summary>A VB6 list box with check boxes: Selected(i) is the item's check mark.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Private mNewIndex As Integer = -1
        Private mItemDataValues As String = ""

        Public Property List(Index As Integer) As String
            Get
                Return ListHelper.Text(Items, Index)
            End Get
            Set(value As String)
                Dim c = GetItemChecked(Index)
                Items(Index) = New VB6ListItem With {.Text = value, .Data = ListHelper.GetData(Items, Index)}
                SetItemChecked(Index, c)
            End Set
        End Property

        Public Property Selected(Index As Integer) As Boolean
            Get
                Return GetItemChecked(Index)
            End Get
            Set(value As Boolean)
                SetItemChecked(Index, value)
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property

        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public Property ItemData(Index As Integer) As Integer
            Get
                Return ListHelper.GetData(Items, Index)
            End Get
            Set(value As Integer)
                ListHelper.SetData(Items, Index, value)
            End Set
        End Property

        ''' <summary>Design-time ItemData of the designer's items (kept as given).</summary>
        Public Property ItemDataValues As String
            Get
                Return mItemDataValues
            End Get
            Set(value As String)
                mItemDataValues = value
            End Set
        End Property

        Public Sub AddItem(Item As String, Optional Index As Object = Nothing)
            mNewIndex = ListHelper.AddItem(Items, Sorted, Item, Index)
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    ''' <summary>The accessor forms get_List(i), get_Selected(i), set_Selected(i, v), set_ItemData(i, v).</summary>
    Public Module VB6ListAccessors
        <Extension()> Public Function get_List(l As VB6CheckedListBox, Index As Integer) As String
            Return l.List(Index)
        End Function

        <Extension()> Public Function get_Selected(l As VB6CheckedListBox, Index As Integer) As Boolean
            Return l.Selected(Index)
        End Function

        <Extension()> Public Sub set_Selected(l As VB6CheckedListBox, Index As Integer, Value As Boolean)
            l.Selected(Index) = Value
        End Sub

        <Extension()> Public Sub set_ItemData(l As VB6CheckedListBox, Index As Integer, Value As Integer)
            l.ItemData(Index) = Value
        End Sub

        <Extension()> Public Function get_ItemData(l As VB6CheckedListBox, Index As Integer) As Integer
            Return l.ItemData(Index)
        End Function

        <Extension()> Public Function get_List(l As VB6ListBox, Index As Integer) As String
            Return l.List(Index)
        End Function

        <Extension()> Public Function get_Selected(l As VB6ListBox, Index As Integer) As Boolean
            Return l.Selected(Index)
        End Function

        <Extension()> Public Sub set_Selected(l As VB6ListBox, Index As Integer, Value As Boolean)
            l.Selected(Index) = Value
        End Sub
    End Module

End Namespace
