' Stand-in for the VB6 migration runtime (VBLibrary): VB6-style controls on System.Windows.Forms.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>Twips, the unit of the VB6 Line and Shape coordinates, to pixels (15 to a pixel).</summary>
    Friend Module Twips
        ''' <summary>
        ''' The stub uses a fixed 15 twips to the pixel, which holds only at 96 DPI. VB6 takes the
        ''' ratio from Screen.TwipsPerPixelX and TwipsPerPixelY, which follow the display's DPI.
        ''' </summary>
        Friend Const TwipsPorPixel As Integer = 15

        Friend Function Pixels(valor As Single) As Integer
            Return CInt(valor / TwipsPorPixel)
        End Function
    End Module

    Friend Module FocusHelper
        ''' <summary>VB6 SetFocus: focuses the control (and selects its tab page when it lies on one).</summary>
        Friend Sub SetFocus(c As Control)
            Dim p = c.Parent
            While p IsNot Nothing
                If TypeOf p Is TabPage AndAlso TypeOf p.Parent Is TabControl Then
                    Dim tc = DirectCast(p.Parent, TabControl)
                    If tc.TabPages.Contains(DirectCast(p, TabPage)) Then tc.SelectedTab = DirectCast(p, TabPage)
                End If
                p = p.Parent
            End While
            ' For a hidden or disabled control, Focus just returns False. VB6's SetFocus raises
            ' run-time error 5 in that case.
            c.Focus()
        End Sub
    End Module

    Public Class VB6Label
        Inherits Label

        Private mBackStyle As VB6BackStyleConstants = VB6BackStyleConstants.vbOpaque
        Private mAppearance As VB6AppearanceConstants = VB6AppearanceConstants.vb3D

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(value As VB6BackStyleConstants)
                mBackStyle = value
                If value = VB6BackStyleConstants.vbTransparent Then BackColor = System.Drawing.Color.Transparent
            End Set
        End Property

        Public Property Appearance As VB6AppearanceConstants
            Get
                Return mAppearance
            End Get
            Set(value As VB6AppearanceConstants)
                mAppearance = value
            End Set
        End Property
    End Class

    Public Class VB6TextBox
        Inherits TextBox

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    Public Class VB6CommandButton
        Inherits Button

        Private mPicture As System.Drawing.Image
        Private mDisabledPicture As System.Drawing.Image

        Public Property Picture As System.Drawing.Image
            Get
                Return mPicture
            End Get
            Set(value As System.Drawing.Image)
                mPicture = value
                Image = value
            End Set
        End Property

        Public Property DisabledPicture As System.Drawing.Image
            Get
                Return mDisabledPicture
            End Get
            Set(value As System.Drawing.Image)
                ' This is only stored and nothing ever shows it, whereas VB6 shows this image on a
                ' disabled button whose Style is graphical.
                mDisabledPicture = value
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

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                Checked = value
            End Set
        End Property

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property Value As VBRUN.CheckBoxConstants
            Get
                Return CType(CInt(CheckState), VBRUN.CheckBoxConstants)
            End Get
            Set(value As VBRUN.CheckBoxConstants)
                CheckState = CType(CInt(value), CheckState)
            End Set
        End Property

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class VB6PictureBox
        Inherits PictureBox
        Implements ISupportInitialize

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, VB6BorderStyleConstants.vbBSNone, VB6BorderStyleConstants.vbFixedSingle)
            End Get
            Set(value As VB6BorderStyleConstants)
                MyBase.BorderStyle = If(value = VB6BorderStyleConstants.vbBSNone, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A masked edit box; FormattedText is the text as shown, literals and prompts included.</summary>
    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private mClipMode As MSMask.ClipModeConstants
        Private mFormat As String = ""

        ''' <summary>As the VB6 box, typing replaces the character under the cursor.</summary>
        Public Sub New()
            InsertKeyMode = InsertKeyMode.Overwrite
        End Sub

        Public Property FormattedText As String
            Get
                If Mask = "" Then Return Text
                Return MaskedTextProvider.ToString(True, True)
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return mClipMode
            End Get
            Set(value As MSMask.ClipModeConstants)
                ' ClipMode and Format are only stored. VB6 uses ClipMode to keep or drop the mask
                ' literals on cut and copy, and Format to lay out the text while the box lacks
                ' focus.
                mClipMode = value
            End Set
        End Property

        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value
            End Set
        End Property

        Public Sub SetFocus()
            FocusHelper.SetFocus(Me)
        End Sub
    End Class

    ''' <summary>A tabbed dialog; Tab is the selected tab, Click reports the previous one.</summary>
    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        Public Shadows Event Click(ByRef PreviousTab As Short)
        Private mPrevious As Integer
        Private ReadOnly mHidden As New Dictionary(Of Integer, TabPage)
        Private mPages As List(Of TabPage)
        Private mCaptionAlignment As System.Drawing.StringAlignment
        Private mTabMaxWidth As Single

        Public Property Tab As Short
            Get
                Return CShort(AllPages.IndexOf(SelectedTab))
            End Get
            Set(value As Short)
                Dim p = AllPages(value)
                If TabPages.Contains(p) Then SelectedTab = p
            End Set
        End Property

        Private ReadOnly Property AllPages As List(Of TabPage)
            Get
                If mPages Is Nothing OrElse mPages.Count < TabPages.Count Then mPages = TabPages.Cast(Of TabPage)().ToList()
                Return mPages
            End Get
        End Property

        Public Property TabCaptionAlignment As System.Drawing.StringAlignment
            Get
                Return mCaptionAlignment
            End Get
            Set(value As System.Drawing.StringAlignment)
                mCaptionAlignment = value
            End Set
        End Property

        Public Property TabMaxWidth As Single
            Get
                Return mTabMaxWidth
            End Get
            Set(value As Single)
                ' TabMaxWidth and TabCaptionAlignment are only stored, and TabControl draws its
                ' tabs as usual. VB6 sizes and aligns the tabs by these two properties.
                mTabMaxWidth = value
            End Set
        End Property

        Public Function get_TabVisible(Index As Integer) As Boolean
            Return TabPages.Contains(AllPages(Index))
        End Function

        Public Sub set_TabVisible(Index As Integer, Value As Boolean)
            Dim pages = AllPages
            Dim p = pages(Index)
            If Value AndAlso Not TabPages.Contains(p) Then
                Dim pos = pages.Take(Index).Count(Function(x) TabPages.Contains(x))
                TabPages.Insert(pos, p)
            ElseIf Not Value AndAlso TabPages.Contains(p) Then
                TabPages.Remove(p)
            End If
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            Dim prev = CShort(mPrevious)
            mPrevious = Tab
            RaiseEvent Click(prev)
        End Sub

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' A VB6 Line control: draws a line from (X1,Y1) to (X2,Y2), in twips as the designers give them,
    ''' on its container, beneath the container's other controls as VB6 draws it.
    ''' </summary>
    Public Class VB6Line
        Inherits Control
        Implements ISupportInitialize

        Public Property Name6 As String
        Public Property ParentForm As VB6Form
        Public Property X1 As Single
        Public Property X2 As Single
        Public Property Y1 As Single
        Public Property Y2 As Single
        Public Property BorderColor As System.Drawing.Color = System.Drawing.Color.Black

        Public Property Container As Control
            Get
                Return Parent
            End Get
            Set(value As Control)
                If value IsNot Nothing Then value.Controls.Add(Me)
            End Set
        End Property

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
            ' The bounds are set only here, once initialization ends. X1 to Y2 set later do not
            ' move or resize the control, while in VB6 setting them moves the line.
            SetBounds(Pixels(Math.Min(X1, X2)), Pixels(Math.Min(Y1, Y2)), Pixels(Math.Abs(X2 - X1)) + 1, Pixels(Math.Abs(Y2 - Y1)) + 1)
            SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using pen As New System.Drawing.Pen(BorderColor)
                e.Graphics.DrawLine(pen, Pixels(X1) - Left, Pixels(Y1) - Top, Pixels(X2) - Left, Pixels(Y2) - Top)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' A VB6 Shape control: a rectangle outline. Left, Top, Width and Height are in twips, as the
    ''' designers give them; it lies beneath its container's other controls, as VB6 draws it.
    ''' </summary>
    Public Class VB6Shape
        Inherits Control
        Implements ISupportInitialize

        Public Property Name6 As String
        Public Property ParentForm As VB6Form
        Public Property BorderColor As System.Drawing.Color = System.Drawing.Color.Black

        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * TwipsPorPixel
            End Get
            Set(value As Single)
                MyBase.Left = Pixels(value)
            End Set
        End Property

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * TwipsPorPixel
            End Get
            Set(value As Single)
                MyBase.Top = Pixels(value)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * TwipsPorPixel
            End Get
            Set(value As Single)
                MyBase.Width = Pixels(value)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * TwipsPorPixel
            End Get
            Set(value As Single)
                MyBase.Height = Pixels(value)
            End Set
        End Property

        Public Property Container As Control
            Get
                Return Parent
            End Get
            Set(value As Control)
                If value IsNot Nothing Then value.Controls.Add(Me)
            End Set
        End Property

        Private Sub BeginInit6() Implements ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit6() Implements ISupportInitialize.EndInit
            SendToBack()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Using pen As New System.Drawing.Pen(BorderColor)
                ' Only a rectangle outline is drawn. VB6's Shape also draws ovals, circles and
                ' rounded shapes and fills them by FillStyle and FillColor.
                e.Graphics.DrawRectangle(pen, 0, 0, MyBase.Width - 1, MyBase.Height - 1)
            End Using
        End Sub
    End Class

End Namespace
