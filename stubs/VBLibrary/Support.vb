' Stand-in for the VB6 migration runtime: the migrated project's support module (App, Screen, Forms).
Imports System.Globalization
Imports System.Windows.Forms
Imports VBLibrary

Public Module VisualBasic6_Support

    Private mPrograma As Reflection.Assembly

    ''' <summary>
    ''' The program runs with the Brazilian Portuguese dates and numbers it was written for; the
    ''' caller is the program (App6 tells its version).
    ''' </summary>
    <Runtime.CompilerServices.MethodImpl(Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Public Sub EnsureVB6LibraryInitialization()
        If mPrograma Is Nothing Then mPrograma = Reflection.Assembly.GetCallingAssembly()
        ' As on Windows, programs started by name are looked for in the program's folder first.
        Dim path = Environment.GetEnvironmentVariable("PATH")
        If Not ("" & path).StartsWith(App6.Path) Then Environment.SetEnvironmentVariable("PATH", App6.Path & IO.Path.PathSeparator & path)
        Dim pt As New CultureInfo("pt-BR")
        Threading.Thread.CurrentThread.CurrentCulture = pt
        Threading.Thread.CurrentThread.CurrentUICulture = pt
        CultureInfo.DefaultThreadCurrentCulture = pt
        CultureInfo.DefaultThreadCurrentUICulture = pt
    End Sub

    Public ReadOnly Forms6 As New List(Of VB6Form)

    Private ReadOnly Property Programa As Reflection.Assembly
        Get
            Return If(mPrograma, If(Reflection.Assembly.GetEntryAssembly(), Reflection.Assembly.GetExecutingAssembly()))
        End Get
    End Property

    Public Class AppInfo
        Public Property HelpFile As String = ""

        Public ReadOnly Property Major As Integer
            Get
                Return Programa.GetName().Version.Major
            End Get
        End Property

        Public ReadOnly Property Minor As Integer
            Get
                Return Programa.GetName().Version.Minor
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return IO.Path.GetDirectoryName(New Uri(Programa.CodeBase).LocalPath)
            End Get
        End Property

        ''' <summary>True when another copy of this program (the same file) runs; its process id is kept in a file.</summary>
        Public ReadOnly Property PrevInstance As Boolean
            Get
                Dim name = IO.Path.GetFileNameWithoutExtension(Programa.Location) & "-" & Hex(Programa.Location.Aggregate(17, Function(h, c) (h * 31 + AscW(c)) And &HFFFFFF))
                Dim pidFile = IO.Path.Combine(IO.Path.GetTempPath(), name & ".pid")
                Dim mine = Process.GetCurrentProcess().Id
                Try
                    Dim other = CInt(Val(IO.File.ReadAllText(pidFile)))
                    If other <> mine AndAlso Process.GetProcesses().Any(Function(p) p.Id = other) Then Return True
                Catch ex As Exception When TypeOf ex Is IO.IOException OrElse TypeOf ex Is UnauthorizedAccessException
                End Try
                IO.File.WriteAllText(pidFile, CStr(mine))
                Return False
            End Get
        End Property
    End Class

    Public Class ScreenInfo
        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return If(Cursor.Current Is Cursors.WaitCursor, VBRUN.MousePointerConstants.vbHourglass, VBRUN.MousePointerConstants.vbDefault)
            End Get
            Set(value As VBRUN.MousePointerConstants)
                Cursor.Current = If(value = VBRUN.MousePointerConstants.vbHourglass, Cursors.WaitCursor, Cursors.Default)
            End Set
        End Property
    End Class

    Public ReadOnly App6 As New AppInfo
    Public ReadOnly Screen6 As New ScreenInfo

End Module
