Option Strict Off
Option Explicit On
''' <summary>The registry: the last company each user chose.</summary>
Module CR77Tool

    ''' <summary>
    ''' Any value other than crHKLM selects the current user's hive in fRaiz, so crHKCU is also the
    ''' fallback for unknown values.
    ''' </summary>
    Public Const crHKCU As Integer = 1
    Public Const crHKLM As Integer = 2
    ''' <summary>
    ''' Shared by every caller, so fLeUltimaEmpresa sets all three location fields before each read.
    ''' </summary>
    Public oRegistry As New CRRegistro

    ''' <summary>Values under &lt;root&gt;\&lt;CR_PermanentKey&gt;\&lt;CR_SubKey&gt;\&lt;section&gt;.</summary>
    Public Class CRRegistro
        Public CR_HKEY As Integer = crHKCU
        Public CR_PermanentKey As String = "SOFTWARE"
        Public CR_SubKey As String = ""

        Private Function fChave(ByVal Secao As String) As String
            ' The section is appended under both parts, e.g. "SOFTWARE" plus SubKey "A\B" plus
            ' "UltimaSelecao" gives "SOFTWARE\A\B\UltimaSelecao".
            Return CR_PermanentKey & "\" & CR_SubKey & "\" & Secao
        End Function

        Private Function fRaiz() As Microsoft.Win32.RegistryKey
            Return If(CR_HKEY = crHKLM, Microsoft.Win32.Registry.LocalMachine, Microsoft.Win32.Registry.CurrentUser)
        End Function

        ''' <summary>Writes the value; 0 when done, 1 on failure.</summary>
        Public Function CR_GravaValor(ByVal Secao As String, ByVal Chave As String, ByVal Valor As Object) As Short
            Try
                ' CreateSubKey opens the key or creates the missing path; any exception, such as
                ' denied access, ends in 1.
                Using k As Microsoft.Win32.RegistryKey = fRaiz().CreateSubKey(fChave(Secao))
                    ' The value is always stored as a string, whatever type Valor has.
                    k.SetValue(Chave, CStr(Valor))
                End Using
                Return 0
            Catch
                Return 1
            End Try
        End Function

        ''' <summary>Reads the value ("" when absent).</summary>
        Public Function CR_LeValor(ByVal Secao As String, ByVal Chave As String) As String
            Try
                Using k As Microsoft.Win32.RegistryKey = fRaiz().OpenSubKey(fChave(Secao))
                    ' A missing key returns "" without raising an exception, the same as a missing
                    ' value.
                    If k Is Nothing Then Return ""
                    Return CStr(k.GetValue(Chave, ""))
                End Using
            Catch
                Return ""
            End Try
        End Function
    End Class

    ''' <summary>The company chosen last (written by the MDI's company selection).</summary>
    Public Function fLeUltimaEmpresa() As String
        With oRegistry
            .CR_HKEY = crHKCU
            .CR_PermanentKey = "SOFTWARE"
            ' The subkey depends on HSIS.VERSAO, so each version keeps its own last company.
            .CR_SubKey = "Mitadex\" & CR77LibLogin.HSIS.VERSAO
            Return .CR_LeValor("UltimaSelecao", "Empresa")
        End With
    End Function

End Module
