' Stand-in for the VB6 migration runtime (VBLibrary): VB6-style forms on System.Windows.Forms.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>A form with the VB6 events (Load, Activate, QueryUnload, Unload) and members.</summary>
    Public Class VB6Form
        Inherits Form

        Public Event Activate()
        Public Event Unload(ByRef Cancel As Short)
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)

        Private mInitializing As Boolean
        Private mLoaded As Boolean
        Private mMDIChild As Boolean
        Private mHelpContextID As Integer
        Private mToolTip As ToolTip
        Friend UnloadMode As Short

        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>Set False at the end of InitializeComponents: the control arrays are wired then.</summary>
        Public Property ObjectIsInitializing As Boolean
            Get
                Return mInitializing
            End Get
            Set(value As Boolean)
                mInitializing = value
                If Not value Then ControlArrayEvents.Wire(Me)
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' Only None, FixedSingle and FixedDialog are mapped in this stub. VB6's tool-window styles
        ''' (vbFixedToolWindow, vbSizableToolWindow) are set as Sizable, and any other WinForms
        ''' style reads back as vbSizable. VB6 keeps each of its six border styles distinct.
        ''' </summary>
        Public Shadows Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Select Case FormBorderStyle
                    Case FormBorderStyle.None : Return VBRUN.FormBorderStyleConstants.vbBSNone
                    Case FormBorderStyle.FixedSingle : Return VBRUN.FormBorderStyleConstants.vbFixedSingle
                    Case FormBorderStyle.FixedDialog : Return VBRUN.FormBorderStyleConstants.vbFixedDialog
                    Case Else : Return VBRUN.FormBorderStyleConstants.vbSizable
                End Select
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                Select Case value
                    Case VBRUN.FormBorderStyleConstants.vbBSNone : FormBorderStyle = FormBorderStyle.None
                    Case VBRUN.FormBorderStyleConstants.vbFixedSingle : FormBorderStyle = FormBorderStyle.FixedSingle
                    Case VBRUN.FormBorderStyleConstants.vbFixedDialog : FormBorderStyle = FormBorderStyle.FixedDialog
                    Case Else : FormBorderStyle = FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        ''' <summary>An MDI child is shown inside the program's MDI form.</summary>
        Public Property MDIChild As Boolean
            Get
                Return mMDIChild
            End Get
            Set(value As Boolean)
                mMDIChild = value
            End Set
        End Property

        ''' <summary>
        ''' This stub only stores the number and does not use it to open a help topic on F1, unlike
        ''' a VB6 form.
        ''' </summary>
        Public Property HelpContextID As Integer
            Get
                Return mHelpContextID
            End Get
            Set(value As Integer)
                mHelpContextID = value
            End Set
        End Property

        ''' <summary>
        ''' Only vbHourglass is mapped in this stub. Every other constant, such as vbCrosshair or
        ''' vbArrow, sets the default cursor and reads back as vbDefault, whereas VB6 shows the
        ''' pointer that was set and returns that constant.
        ''' </summary>
        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return If(Cursor Is Cursors.WaitCursor, VBRUN.MousePointerConstants.vbHourglass, VBRUN.MousePointerConstants.vbDefault)
            End Get
            Set(value As VBRUN.MousePointerConstants)
                Cursor = If(value = VBRUN.MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property

        Public ReadOnly Property ToolTip1 As ToolTip
            Get
                If mToolTip Is Nothing Then mToolTip = New ToolTip()
                Return mToolTip
            End Get
        End Property

        ''' <summary>Raises Load once, without showing the form (VB6 Load).</summary>
        Public Sub LoadForm()
            If Not mLoaded Then OnLoad(EventArgs.Empty)
        End Sub

        Public ReadOnly Property IsLoaded As Boolean
            Get
                Return mLoaded
            End Get
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            If mLoaded Then Return
            mLoaded = True
            VisualBasic6_Support.Forms6.Add(Me)
            MyBase.OnLoad(e)
        End Sub

        ''' <summary>Show(0) modeless, Show(1) modal (VB6 vbModal).</summary>
        Public Overloads Sub Show(Modal As Object, Optional OwnerForm As Object = Nothing)
            If IsDisposed Then Return
            If CInt(Modal) = 1 Then
                If VB6Methods.ModalHandler IsNot Nothing Then
                    LoadForm()
                    If Not IsDisposed Then VB6Methods.ModalHandler(Me)
                    Return
                End If
                If Visible Then Visible = False
                ShowDialog(TryCast(OwnerForm, IWin32Window))
            Else
                LoadForm()
                If IsDisposed Then Return
                If mMDIChild AndAlso MdiParent Is Nothing AndAlso Not TypeOf Me Is VB6MdiForm Then
                    Dim mdi = VisualBasic6_Support.Forms6.OfType(Of VB6MdiForm)().FirstOrDefault(Function(f) Not f.IsDisposed)
                    If mdi IsNot Nothing Then MdiParent = mdi
                End If
                MyBase.Show()
                Activate6()
            End If
        End Sub

        Public Overloads Sub Show()
            Show(0)
        End Sub

        Private Sub Activate6()
            RaiseEvent Activate()
        End Sub

        Protected Overrides Sub OnActivated(e As EventArgs)
            MyBase.OnActivated(e)
            If Visible Then RaiseEvent Activate()
        End Sub

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            MyBase.OnFormClosing(e)
            If e.Cancel Then Return
            Dim cancel As Short = 0
            Dim mode As Short = UnloadMode
            If TypeOf Me Is VB6MdiForm OrElse MdiParent Is Nothing OrElse e.CloseReason <> CloseReason.MdiFormClosing Then
                RaiseEvent QueryUnload(cancel, mode)
                If cancel <> 0 Then
                    e.Cancel = True
                    UnloadMode = 0
                    Return
                End If
            End If
            RaiseEvent Unload(cancel)
            UnloadMode = 0
            If cancel <> 0 Then
                e.Cancel = True
            End If
        End Sub

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            MyBase.OnFormClosed(e)
            VisualBasic6_Support.Forms6.Remove(Me)
            mLoaded = False
        End Sub

        ''' <summary>Closes the form from code (VB6 Unload): QueryUnload gets UnloadMode 1.</summary>
        Friend Sub Unload6()
            If IsDisposed Then Return
            UnloadMode = 1
            If Not IsHandleCreated AndAlso Not Visible Then
                Dim cancel As Short = 0
                Dim mode As Short = 1
                RaiseEvent QueryUnload(cancel, mode)
                If cancel <> 0 Then Return
                RaiseEvent Unload(cancel)
                If cancel <> 0 Then Return
                VisualBasic6_Support.Forms6.Remove(Me)
                mLoaded = False
                Dispose()
                Return
            End If
            Close()
        End Sub
    End Class

    ''' <summary>The MDI parent form.</summary>
    Public Class VB6MdiForm
        Inherits VB6Form

        Public Sub New()
            IsMdiContainer = True
        End Sub

        ''' <summary>VB6 MDIForm.ActiveForm: the active child form, Nothing when none is open.</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Dim f = ActiveMdiChild
                If f Is Nothing Then f = MdiChildren.FirstOrDefault(Function(c) c.Visible)
                Return f
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Wires the form's control arrays: a method named &lt;array&gt;_&lt;Event&gt;(Index, ...) on the form is
    ''' called with the element's VB6 index when that element raises the event.
    ''' </summary>
    Friend Module ControlArrayEvents

        Friend Sub Wire(form As Control)
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
            Dim t = form.GetType()
            Dim done As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            While t IsNot Nothing AndAlso t IsNot GetType(VB6Form)
                For Each f In t.GetFields(flags Or BindingFlags.DeclaredOnly)
                    If Not GetType(IVB6ControlArray).IsAssignableFrom(f.FieldType) Then Continue For
                    If Not done.Add(f.Name) Then Continue For
                    Dim arr = TryCast(f.GetValue(form), IVB6ControlArray)
                    If arr Is Nothing OrElse arr.Wired Then Continue For
                    arr.Wired = True
                    For Each m In form.GetType().GetMethods(flags)
                        If Not m.Name.StartsWith(f.Name & "_", StringComparison.OrdinalIgnoreCase) Then Continue For
                        Dim ps = m.GetParameters()
                        If ps.Length = 0 Then Continue For
                        Dim evName = m.Name.Substring(f.Name.Length + 1)
                        For Each pair In arr.Elements
                            Hook(form, m, evName, pair.Key, pair.Value)
                        Next
                    Next
                Next
                t = t.BaseType
            End While
        End Sub

        Private Sub Hook(form As Object, m As MethodInfo, evName As String, index As Integer, item As Object)
            Dim call1 = Sub(extra As Object())
                            Dim args(extra.Length) As Object
                            args(0) = CShort(index)
                            Array.Copy(extra, 0, args, 1, extra.Length)
                            m.Invoke(form, args)
                            Array.Copy(args, 1, extra, 0, extra.Length)
                        End Sub
            ' This stub wires only Click, KeyPress, GotFocus, LostFocus, Change and DblClick. A
            ' handler for any other event, such as Text1_KeyDown or Text1_MouseDown, is skipped
            ' without error, whereas VB6 raises every event of a control array element with its
            ' Index.
            Select Case evName.ToLowerInvariant()
                Case "click"
                    If TypeOf item Is RadioButton Then
                        Dim r = DirectCast(item, RadioButton)
                        AddHandler r.CheckedChanged, Sub(s, e) If r.Checked Then call1(New Object() {})
                    ElseIf TypeOf item Is CheckBox Then
                        AddHandler DirectCast(item, CheckBox).CheckedChanged, Sub(s, e) call1(New Object() {})
                    ElseIf TypeOf item Is ListBox Then
                        AddHandler DirectCast(item, ListBox).SelectedIndexChanged, Sub(s, e) call1(New Object() {})
                    ElseIf TypeOf item Is ToolStripItem Then
                        AddHandler DirectCast(item, ToolStripItem).Click, Sub(s, e) call1(New Object() {})
                    ElseIf TypeOf item Is Control Then
                        AddHandler DirectCast(item, Control).Click, Sub(s, e) call1(New Object() {})
                    End If
                Case "keypress"
                    AddHandler DirectCast(item, Control).KeyPress,
                        Sub(s, e)
                            Dim a As Object() = {CShort(AscW(e.KeyChar))}
                            call1(a)
                            Dim k = CShort(a(0))
                            If k = 0 Then e.Handled = True Else e.KeyChar = ChrW(k)
                        End Sub
                Case "gotfocus"
                    AddHandler DirectCast(item, Control).GotFocus, Sub(s, e) call1(New Object() {})
                Case "lostfocus"
                    AddHandler DirectCast(item, Control).LostFocus, Sub(s, e) call1(New Object() {})
                Case "change"
                    AddHandler DirectCast(item, Control).TextChanged, Sub(s, e) call1(New Object() {})
                Case "dblclick"
                    AddHandler DirectCast(item, Control).DoubleClick, Sub(s, e) call1(New Object() {})
            End Select
        End Sub
    End Module

End Namespace
