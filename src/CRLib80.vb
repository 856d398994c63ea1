Option Strict Off
Option Explicit On
Namespace Global.CRLib80

    ''' <summary>General helpers of the screens' controls.</summary>
    Public Class CRBiblioteca

        ''' <summary>
        ''' What was typed in a text box. For a masked box (date mask ##/##/####) that is the typed
        ''' characters only, without the mask's literals and prompts (VB6 ClipText): "" when nothing was
        ''' typed, 8 digits for a complete date. For any other control, its Text.
        ''' </summary>
        Public Shared Function GetTextBoxValue(ByVal Ctl As Object) As String
            If Ctl Is Nothing OrElse IsDBNull(Ctl) Then Return ""
            If TypeOf Ctl Is String Then Return CStr(Ctl)
            Dim msk As System.Windows.Forms.MaskedTextBox = TryCast(Ctl, System.Windows.Forms.MaskedTextBox)
            If msk IsNot Nothing Then Return fTextoDigitado(msk)
            Dim txt As System.Windows.Forms.Control = TryCast(Ctl, System.Windows.Forms.Control)
            If txt IsNot Nothing Then Return txt.Text & ""
            Return Ctl.Text & ""
        End Function

        ''' <summary>The characters typed in the editable positions of the mask, in order.</summary>
        Private Shared Function fTextoDigitado(ByVal msk As System.Windows.Forms.MaskedTextBox) As String
            If msk.Mask = "" Then Return msk.Text & ""
            Dim prov As System.ComponentModel.MaskedTextProvider = msk.MaskedTextProvider
            If prov Is Nothing Then Return msk.Text & ""
            Dim sb As New System.Text.StringBuilder()
            For i As Integer = 0 To prov.Length - 1
                If prov.IsEditPosition(i) AndAlso prov.IsAvailablePosition(i) = False Then
                    Dim c As Char = prov(i)
                    If c <> prov.PromptChar Then sb.Append(c)
                End If
            Next
            Return sb.ToString().Trim()
        End Function

    End Class

End Namespace
