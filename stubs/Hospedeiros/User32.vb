' Stand-in for the Windows API calls user32 GetLastInputInfo and kernel32 GetTickCount, which are
' not there under Mono: the idle time is measured from this program's own keyboard and mouse input.
Imports System.Windows.Forms

Public Structure LASTINPUTINFO
    Public cbSize As Integer
    Public dwTime As Integer
End Structure

Public Module User32

    Private mUltimaEntrada As Integer
    Private mFiltro As FiltroEntrada

    ''' <summary>Milliseconds since the system started (the tick count).</summary>
    Public Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function

    ''' <summary>The tick count of the last keyboard or mouse input to this program.</summary>
    Public Function GetLastInputInfo(ByRef plii As LASTINPUTINFO) As Boolean
        Observa()
        plii.dwTime = mUltimaEntrada
        Return True
    End Function

    ''' <summary>Starts watching the input (from now on); called once, later calls do nothing.</summary>
    Public Sub Observa()
        If mFiltro IsNot Nothing Then Return
        mUltimaEntrada = Environment.TickCount
        mFiltro = New FiltroEntrada
        Application.AddMessageFilter(mFiltro)
    End Sub

    ''' <summary>Records an input now (as a key press or a mouse move does).</summary>
    Public Sub RegistraEntrada()
        mUltimaEntrada = Environment.TickCount
    End Sub

    Private Class FiltroEntrada
        Implements IMessageFilter

        Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            ' WM_KEYDOWN..WM_KEYUP, WM_SYSKEYDOWN..., WM_MOUSEMOVE..WM_MOUSEWHEEL
            If (m.Msg >= &H100 AndAlso m.Msg <= &H109) OrElse (m.Msg >= &H200 AndAlso m.Msg <= &H20E) Then RegistraEntrada()
            Return False
        End Function
    End Class

End Module
