' Stand-in for the VB6 migration runtime (VBLibrary): VB6 control arrays.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.Windows.Forms

Namespace VBLibrary

    Friend Interface IVB6ControlArray
        Property Wired As Boolean
        ReadOnly Property Elements As IEnumerable(Of KeyValuePair(Of Integer, Object))
    End Interface

    ''' <summary>
    ''' Elements indexed by their VB6 Index, taken from the name's _NNN suffix (mnuIndicOpc_020 is
    ''' element 20), not by position.
    ''' </summary>
    Public Class VB6ControlArray(Of T)
        Implements IEnumerable(Of T), IVB6ControlArray

        Private ReadOnly mItems As New SortedDictionary(Of Integer, T)

        Public Sub New(items As T())
            Dim pos = 0
            For Each it In items
                Dim name = ""
                If TypeOf it Is Control Then name = DirectCast(CObj(it), Control).Name
                If TypeOf it Is ToolStripItem Then name = DirectCast(CObj(it), ToolStripItem).Name
                Dim m = Regex.Match(If(name, ""), "_(\d+)$")
                mItems(If(m.Success, CInt(m.Groups(1).Value), pos)) = it
                pos += 1
            Next
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As T
            Get
                ' An index with no element throws KeyNotFoundException here, where VB6 raises its
                ' run-time error 340 for a control array element that does not exist.
                Return mItems(Index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mItems.Count
            End Get
        End Property

        Public Function LBound() As Integer
            Return mItems.Keys.First()
        End Function

        Public Function UBound() As Integer
            Return mItems.Keys.Last()
        End Function

        Private Property Wired As Boolean Implements IVB6ControlArray.Wired

        Private ReadOnly Property Elements As IEnumerable(Of KeyValuePair(Of Integer, Object)) Implements IVB6ControlArray.Elements
            Get
                Return mItems.Select(Function(p) New KeyValuePair(Of Integer, Object)(p.Key, p.Value)).ToList()
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return mItems.Values.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

End Namespace
