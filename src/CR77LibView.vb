Option Strict Off
Option Explicit On
''' <summary>The MDI window the screens live in, its background and the positioning of screens.</summary>
Module CR77LibView

    Public FMDI As MDIIndicadores
    ''' <summary>The monitor (0 or 1) the MDI stands on.</summary>
    Public FMDINroTela As Short
    Public oCalend As New CRCalendario

    Public Sub CR_s76SetMDI(ByVal MDI As Object)
        FMDI = MDI
    End Sub

    ''' <summary>
    ''' The MDI's background: &lt;root&gt;Imagens\FUNDO&lt;CustomID&gt;.JPG (FUNDO.JPG without a customisation),
    ''' a blank image where the file is missing.
    ''' </summary>
    Public Sub CR_s76SetaImgFundo(ByVal CustomID As String)
        If FMDI Is Nothing Then Exit Sub
        Dim sArq As String = IO.Path.Combine(CR77LibLogin.HSIS.DiretorioRoot, "Imagens", "FUNDO" & Trim(CustomID) & ".JPG")
        If FMDI.BackgroundImage IsNot Nothing AndAlso CStr(FMDI.BackgroundImage.Tag & "") = sArq Then Exit Sub
        If IO.File.Exists(sArq) Then
            FMDI.BackgroundImage = Image.FromFile(sArq)
        Else
            FMDI.BackgroundImage = New Bitmap(1, 1)
        End If
        FMDI.BackgroundImage.Tag = sArq
        FMDI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
    End Sub

    ''' <summary>Centres a screen in the MDI's client area.</summary>
    Public Sub CR_s76CenterForm(ByVal Form As Object)
        Dim f As System.Windows.Forms.Form = Form
        If FMDI Is Nothing Then Exit Sub
        Dim area As Size = FMDI.ClientSize
        f.Left = Math.Max(0, (area.Width - f.Width) \ 2)
        f.Top = Math.Max(0, (area.Height - f.Height) \ 2)
    End Sub

    ''' <summary>
    ''' The progress window (CR77Lib.oProgresso): caption Titulo, message Msg, detail line b, c percent.
    ''' a = 2 starts a stage, 1 updates. Returns 1 when the user asked to stop, 0 otherwise.
    ''' </summary>
    Public Function CR_fSetProgresso(ByVal Titulo As String, ByVal a As Object, ByVal Msg As String, ByVal b As Object, ByVal c As Object) As Short
        Return Global.CR77Lib.oProgresso.CR_fSetProgresso(Titulo, a, Msg, b, c)
    End Function

    ''' <summary>A calendar to pick a date.</summary>
    Public Class CRCalendario
        ''' <summary>Shows the calendar on DataInicial (today when empty); returns the date chosen, or Nothing.</summary>
        Public Function CR_GetData(ByVal DataInicial As String) As Object
            Dim f As New VBLibrary.VB6Form With {.Caption = "Calendário", .FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog,
                                                 .MaximizeBox = False, .MinimizeBox = False, .StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen}
            Dim cal As New System.Windows.Forms.MonthCalendar With {.MaxSelectionCount = 1, .Location = New Point(5, 5)}
            Dim cmdOk As New System.Windows.Forms.Button With {.Text = "&OK", .DialogResult = System.Windows.Forms.DialogResult.OK}
            Dim escolhida As Object = Nothing
            If VBLibrary.VB6Methods.IsDate6(DataInicial) Then cal.SetDate(CDate(DataInicial))
            f.Controls.Add(cal)
            f.ClientSize = New Size(cal.Width + 10, cal.Height + 45)
            cmdOk.SetBounds(f.ClientSize.Width - 85, cal.Height + 12, 80, 25)
            AddHandler cmdOk.Click, Sub()
                                        escolhida = cal.SelectionStart.Date
                                        VBLibrary.VB6Methods.Unload6(f)
                                    End Sub
            f.Controls.Add(cmdOk)
            f.AcceptButton = cmdOk
            f.Show(1)
            f.Dispose()
            Return escolhida
        End Function
    End Class

End Module
