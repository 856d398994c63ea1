Option Strict Off
Option Explicit On
Namespace Global.CRSegMgr80

    Public Enum crEnumModoBusca
        ''' <summary>Only the user's own access entries.</summary>
        crSoACE = 0
    End Enum

    ''' <summary>
    ''' The user's individual privileges per resource of a module (SIS_RECURSO_USUARIO), read one by one:
    ''' Retorno 0 a record is current, 1 no more records, 2 an error.
    ''' </summary>
    Public Class RecursoSistema
        Public CustomID As String = ""
        Public NroModulo As Short
        Public CodUsuario As String = ""
        Private mRs As ADODB.Recordset
        ''' <summary>
        ''' Starting at 1 (no more records) means that before BuscaRecurso runs, ItemID and
        ''' PrivilegioIndividual give "" and BuscaProximo does nothing.
        ''' </summary>
        Private mRetorno As Short = 1

        Public ReadOnly Property Retorno As Short
            Get
                Return mRetorno
            End Get
        End Property

        Public ReadOnly Property ItemID As String
            Get
                ' The field is read only while Retorno is 0; appending "" turns a null field into
                ' "".
                Return If(mRetorno = 0, mRs.Fields("rcuItemID").Value & "", "")
            End Get
        End Property

        Public ReadOnly Property PrivilegioIndividual As String
            Get
                Return If(mRetorno = 0, mRs.Fields("rcuPrivilegio").Value & "", "")
            End Get
        End Property

        Public Sub BuscaRecurso(ByVal Modo As crEnumModoBusca)
            Try
                ' The parameters bind in order: CustomID, NroModulo, then the user code in upper
                ' case; rows come back in rcuItemID order.
                mRs = CR77Lib.fConsulta("SELECT rcuItemID, rcuPrivilegio FROM SIS_RECURSO_USUARIO WHERE rcuCustomID = ? AND rcuNroModulo = ? AND rcuCodUsuario = ? ORDER BY rcuItemID",
                                        CustomID, NroModulo, UCase(CodUsuario))
                ' An empty result gives 1 straight away, so a caller reading while Retorno is 0
                ' reads no record.
                mRetorno = If(mRs.EOF, 1S, 0S)
            Catch ex As Exception
                ' Any failure gives 2; the properties then return "" because Retorno is not 0.
                mRetorno = 2
            End Try
        End Sub

        Public Sub BuscaProximo(ByVal Modo As crEnumModoBusca)
            ' At 1 or 2 the recordset is not touched, so further calls keep the same Retorno.
            If mRetorno <> 0 Then Exit Sub
            mRs.MoveNext()
            ' Moving past the last row sets 1, and the fields stop being read.
            If mRs.EOF Then mRetorno = 1
        End Sub
    End Class

    ''' <summary>The user's restriction in a company (SIS_USUARIO_EMPRESA): 0 none.</summary>
    Public Class CRGerenciadorSeguranca
        Public CR_Restricao As Short

        Public Function CR_TipoRestricao(ByVal CodEmpresa As String) As Short
            Dim rs As ADODB.Recordset = CR77Lib.fConsulta("SELECT uemTipoRestricao FROM SIS_USUARIO_EMPRESA WHERE uemCodUsuario = ? AND uemCodEmpresa = ?",
                                                          UCase(CR77LibLogin.HSIS.UsrNome), CodEmpresa)
            ' No row means 0 (no restriction); Val turns a null or non-numeric value into 0, while
            ' "3" gives 3. The value is also kept in CR_Restricao.
            CR_Restricao = If(rs.EOF, 0S, CShort(Val(rs.Fields("uemTipoRestricao").Value & "")))
            Return CR_Restricao
        End Function
    End Class

End Namespace

Namespace Global.CROpcMgr80

    ''' <summary>The module's options (SIS_OPCAO_MODULO) for the session.</summary>
    Public Class CRGerenciadorOpcoes
        Public CR_Conexao As ADODB.Connection
        Public CR_NroModulo As Short
        Public CR_ClasseBD As Short
        Public CR_UserNivel As Short
        Public CR_MostraTitulo As Boolean
        Public CR_NomeComputador As String = ""
        Public CR_UserID As String = ""
        Public CR_AuditAtiva As Boolean
        Public Opcoes As New Dictionary(Of String, String)

        ''' <summary>Loads the module's options ("group.option" to value); False when they cannot be read.</summary>
        Public Function CR_Inicializa() As Boolean
            Dim rs As ADODB.Recordset
            Try
                rs = CR77Lib.fConsultaEm(CR_Conexao, "SELECT opmGrupo, opmOpcao, opmValor FROM SIS_OPCAO_MODULO WHERE opmNroModulo = ?", CR_NroModulo)
                ' The options are cleared only after the query succeeds, so a failed query leaves
                ' the previous options in place.
                Opcoes.Clear()
                Do While Not rs.EOF
                    ' The key joins group and option with a dot, e.g. group "IMP" and option
                    ' "COPIAS" give "IMP.COPIAS"; a repeated pair keeps the last row's value.
                    Opcoes(rs.Fields("opmGrupo").Value & "." & rs.Fields("opmOpcao").Value) = rs.Fields("opmValor").Value & ""
                    rs.MoveNext()
                Loop
                Return True
            Catch ex As Exception
                ' A failure inside the loop returns False with Opcoes holding only the rows read
                ' so far.
                Return False
            End Try
        End Function
    End Class

End Namespace
