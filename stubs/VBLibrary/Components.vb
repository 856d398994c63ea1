' Stand-in for the VB6 migration runtime (VBLibrary): timer, image list, toolbar, status bar, menus.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    Public Interface VB6Component
        Property Name As String
        Property Name6 As String
        Property ParentForm As VB6Form
    End Interface

    ''' <summary>A control that stands for a VB6 control built from a .NET one (toolbar, status bar).</summary>
    Public Class VB6ControlWrapper
        Inherits Control
        Implements ISupportInitialize

        Public Sub New()
            Visible = False
        End Sub

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class VB6Timer
        Inherits Component

        Public Event Timer()
        Private WithEvents mTimer As System.Windows.Forms.Timer

        Public Sub New(container As IContainer)
            mTimer = New System.Windows.Forms.Timer(container)
        End Sub

        Public Property Name6 As String
        Public Property ParentForm As VB6Form

        ''' <summary>VB6: an Interval of 0 stops the timer; any other value runs it.</summary>
        Public Property Interval As Integer
            Get
                ' Reading gives 0 whenever the timer is off, even when only Enabled was set to
                ' False. VB6 keeps the last interval set and returns it whatever Enabled is.
                Return If(mTimer.Enabled, mTimer.Interval, 0)
            End Get
            Set(value As Integer)
                If value <= 0 Then
                    mTimer.Enabled = False
                Else
                    mTimer.Interval = value
                    mTimer.Enabled = True
                End If
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mTimer.Enabled
            End Get
            Set(value As Boolean)
                mTimer.Enabled = value
            End Set
        End Property

        ''' <summary>Raises the Timer event as a tick does.</summary>
        Public Sub Tick()
            RaiseEvent Timer()
        End Sub

        Private Sub mTimer_Tick(sender As Object, e As EventArgs) Handles mTimer.Tick
            RaiseEvent Timer()
        End Sub
    End Class

    Public Class VB6ImageList
        Inherits Component
        Implements VB6Component, ISupportInitialize

        Public Property ImageList As ImageList
        ''' <summary>
        ''' This is only stored: nothing here treats this color as transparent in the images, as
        ''' VB6's ImageList does.
        ''' </summary>
        Public Property MaskColor As System.Drawing.Color
        Public Property Name As String Implements VB6Component.Name
        Public Property Name6 As String Implements VB6Component.Name6
        Public Property ParentForm As VB6Form Implements VB6Component.ParentForm

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A toolbar button; Key comes from the item's Tag ("Key" CR key LF).</summary>
    Public Class VB6Button
        Private ReadOnly mItem As ToolStripItem
        Private mKey As String = ""

        Public Sub New()
        End Sub

        Public Sub New(item As ToolStripItem)
            mItem = item
            mKey = KeyOf(item)
        End Sub

        Friend Shared Function KeyOf(item As ToolStripItem) As String
            Dim tag = If(item.Tag, "").ToString()
            For Each part In tag.Split(ChrW(10))
                Dim kv = part.Split(ChrW(13))
                If kv.Length = 2 AndAlso kv(0) = "Key" Then Return kv(1)
            Next
            Return ""
        End Function

        Public Property Key As String
            Get
                Return mKey
            End Get
            Set(value As String)
                ' This changes only this wrapper. Buttons builds a new VB6Button on each lookup
                ' and reads the key from the item's Tag, so a key set here is lost. In VB6 the new
                ' key finds the button.
                mKey = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return mItem Is Nothing OrElse mItem.Enabled
            End Get
            Set(value As Boolean)
                If mItem IsNot Nothing Then mItem.Enabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return mItem Is Nothing OrElse mItem.Visible
            End Get
            Set(value As Boolean)
                If mItem IsNot Nothing Then mItem.Visible = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return If(mItem Is Nothing, "", mItem.ToolTipText)
            End Get
            Set(value As String)
                If mItem IsNot Nothing Then mItem.ToolTipText = value
            End Set
        End Property
    End Class

    ''' <summary>The buttons of a toolbar, by key or by 1-based position.</summary>
    Public Class VB6Buttons
        Private ReadOnly mBar As VB6Toolbar

        Friend Sub New(bar As VB6Toolbar)
            mBar = bar
        End Sub

        Default Public ReadOnly Property Item(Index As Object) As VB6Button
            Get
                Dim items = mBar.ToolStrip.Items
                If TypeOf Index Is String Then
                    For Each it As ToolStripItem In items
                        If VB6Button.KeyOf(it) = CStr(Index) Then Return New VB6Button(it)
                    Next
                    Throw New ArgumentException("Botão inexistente: " & CStr(Index))
                End If
                Return New VB6Button(items(CInt(Index) - 1))
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return mBar.ToolStrip.Items.Count
            End Get
        End Property
    End Class

    Public Class VB6Toolbar
        Inherits VB6ControlWrapper

        Public Event ButtonClick(Button As VB6Button)
        Private WithEvents mStrip As ToolStrip

        ''' <summary>
        ''' ButtonHeight, ButtonWidth and ImageList are only stored: nothing sizes the strip's
        ''' buttons or puts the list's images on them, as VB6 does.
        ''' </summary>
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single
        Public Property ImageList As VB6ImageList

        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                mStrip = value
            End Set
        End Property

        Public ReadOnly Property Buttons As VB6Buttons
            Get
                Return New VB6Buttons(Me)
            End Get
        End Property

        Private Sub mStrip_ItemAdded(sender As Object, e As ToolStripItemEventArgs) Handles mStrip.ItemAdded
            If TypeOf e.Item Is ToolStripSeparator Then Return
            AddHandler e.Item.Click, Sub(s, a) RaiseEvent ButtonClick(New VB6Button(DirectCast(s, ToolStripItem)))
        End Sub
    End Class

    ''' <summary>The panels of a status bar, by 1-based position.</summary>
    Public Class VB6Panels
        Private ReadOnly mBar As VB6StatusBar

        Friend Sub New(bar As VB6StatusBar)
            mBar = bar
        End Sub

        Default Public ReadOnly Property Item(Index As Integer) As ToolStripItem
            Get
                Return mBar.StatusStrip.Items(Index - 1)
            End Get
        End Property
    End Class

    Public Class VB6StatusBar
        Inherits VB6ControlWrapper

        Public Property StatusStrip As StatusStrip

        Public ReadOnly Property Panels As VB6Panels
            Get
                Return New VB6Panels(Me)
            End Get
        End Property
    End Class

    Public Class VB6MainMenu
        Inherits MenuStrip
    End Class

    Public Class VB6Menu
        Inherits ToolStripMenuItem

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

End Namespace
