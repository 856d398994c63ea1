Option Strict Off
Option Explicit On
Namespace Global.CR77Lib

    ''' <summary>
    ''' The screens' lookups: branches, lotação structure and history, payroll-type profile,
    ''' descriptions of codes (characteristic tables, groups, person types) and salary-change reasons.
    ''' </summary>
    Partial Public Class CRModObj

        ''' <summary>Tables of characteristics: a code (cadCodDetAssunto) and its description (cadDenominacao).</summary>
        Private Shared ReadOnly TabelasCarac As String() = {"FONTEREC", "MOTVOSAI", "CAUSARES", "SITUACAO", "TIPBENEF"}

        ''' <summary>The company of the session's screens (CR_CodEmpresa, set on the company's choice).</summary>
        Private ReadOnly Property EmpresaAtual As String
            Get
                If Trim(CR_CodEmpresa & "") <> "" Then Return CR_CodEmpresa
                Return CR77LibLogin.HSIS.CodEmpresa
            End Get
        End Property

        ''' <summary>
        ''' Fills a combo (VB6ComboBox) with the company's branches (FILIAL), "   n - name", ItemData =
        ''' the branch number, in number order, and selects the first one (the screens read
        ''' ItemData(ListIndex) straight away). Modo 2: only enabled branches (filHabilitado 0 or null);
        ''' any other Modo: every branch of the company.
        ''' </summary>
        Public Sub CR_sCarregaFiliais(ByVal Combo As Object, ByVal Modo As Integer)
            Dim rs As ADODB.Recordset
            Dim sSql As String
            Dim iRet As Short
            Try
                Combo.Clear()
                sSql = "SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ?"
                If Modo = 2 Then sSql = sSql & " AND (filHabilitado = 0 OR filHabilitado IS NULL)"
                sSql = sSql & " ORDER BY filNroFilial"
                rs = fConsulta(sSql, EmpresaAtual)
                Do While Not rs.EOF
                    Combo.AddItem(oLib.CR_fAjustaDireita(CStr(rs.Fields("filNroFilial").Value), 4, "") & " - " & Trim(rs.Fields("filNomeFilial").Value & ""))
                    Combo.ItemData(Combo.NewIndex) = CInt(rs.Fields("filNroFilial").Value)
                    rs.MoveNext()
                Loop
                If Combo.ListCount > 0 Then Combo.ListIndex = 0
            Catch ex As Exception
                iRet = oErr.CR_TrataErros(Err.Number, ex.Message, 0, "Carga de Filiais")
            End Try
        End Sub

        ''' <summary>
        ''' The number of leading characters of the lotação code that make up the structure down to
        ''' level Nivel: the sum of the sizes (eslLotacaoNroPosicoes) of levels 1..Nivel of
        ''' ESTRUTURA_LOTACAO. No such level, or a sum past the code's 17 characters, gives 17 (the
        ''' whole code).
        ''' </summary>
        Public Function CR_f76LotacaoNroPosicoes(ByVal Nivel As Object) As Short
            Dim rs As ADODB.Recordset
            Dim nTotal As Integer
            If Not IsNumeric(Nivel) Then Return 17
            rs = fConsulta("SELECT SUM(eslLotacaoNroPosicoes) AS Total FROM ESTRUTURA_LOTACAO WHERE eslLotacaoNroSeql <= ?", CInt(Nivel))
            If Not rs.EOF Then nTotal = CInt(Val(rs.Fields("Total").Value & ""))
            If nTotal <= 0 Or nTotal > 17 Then Return 17
            Return CShort(nTotal)
        End Function

        ''' <summary>
        ''' True when the user's profile gives access to payroll type CodFolha (of the company whose
        ''' payroll types this company uses, P_EmpTpFolha): a row in SIS_PERFIL_FOLHA. Level 0 users
        ''' (administrators) have access to every type.
        ''' </summary>
        Public Function CR_f76VerifPerfilFolha(ByVal CodFolha As Object) As Boolean
            Dim rs As ADODB.Recordset
            Dim sEmpresa As String
            If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
            sEmpresa = P_EmpTpFolha
            If Trim(sEmpresa) = "" Then sEmpresa = EmpresaAtual
            rs = fConsulta("SELECT pflCodFolha FROM SIS_PERFIL_FOLHA WHERE pflCodUsuario = ? AND pflCodEmpresa = ? AND pflCodFolha = ?",
                           UCase(CR77LibLogin.HSIS.UsrNome), sEmpresa, Trim(CodFolha & ""))
            Return Not rs.EOF
        End Function

        ''' <summary>True when table Tabela of the connected database has column Coluna (names in any case).</summary>
        Public Function CR_f77ExisteColunaTabela(ByVal Tabela As String, ByVal Coluna As String) As Boolean
            Dim rs As ADODB.Recordset
            rs = fConsulta("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE()" &
                           " AND UPPER(TABLE_NAME) = UPPER(?) AND UPPER(COLUMN_NAME) = UPPER(?)", Trim(Tabela & ""), Trim(Coluna & ""))
            Return Not rs.EOF
        End Function

        ''' <summary>
        ''' The description of code Codigo in the characteristic table Tipo ("FONTEREC", "MOTVOSAI",
        ''' "CAUSARES", "SITUACAO", "TIPBENEF": cadCodDetAssunto, cadDenominacao); "" for an unknown
        ''' table or code.
        ''' </summary>
        Public Function CR_fGetDescrCarac(ByVal Tipo As String, ByVal Codigo As Object) As String
            Dim rs As ADODB.Recordset
            Dim sTabela As String = UCase(Trim(Tipo & ""))
            ' The table name cannot travel as a parameter: only the known tables are accepted.
            If Array.IndexOf(TabelasCarac, sTabela) < 0 Then Return ""
            If Codigo Is Nothing OrElse IsDBNull(Codigo) OrElse Trim(CStr(Codigo)) = "" Then Return ""
            rs = fConsulta("SELECT cadDenominacao FROM " & sTabela & " WHERE cadCodDetAssunto = ?", Trim(CStr(Codigo)))
            If rs.EOF Then Return ""
            Return Trim(rs.Fields("cadDenominacao").Value & "")
        End Function

        ''' <summary>
        ''' The person's lotação at date Data, from the company's movement history (HIST_MOVIMENTACAO):
        ''' the last movement on or before Data that records a lotação. LotacaoData gets that lotação
        ''' ("" when the history has none), LotacaoAtual the person's current lotação (PESSOA_FUNC), and
        ''' TipoMovimentacao the type of that movement (CE/FE/IE/TE in, CS/FS/IS/TS out). True when the
        ''' history gave a lotação.
        ''' </summary>
        Public Function CR_fGetLotHistPessoa(ByVal CodPessoa As Object, ByVal Data As Object, ByRef LotacaoData As Object,
                                             ByRef LotacaoAtual As Object, ByRef TipoMovimentacao As Object) As Boolean
            Dim rs As ADODB.Recordset
            Dim dData As Date
            LotacaoData = ""
            LotacaoAtual = ""
            TipoMovimentacao = ""
            If Not VBLibrary.VB6Methods.IsDate6(Data) Then Return False
            dData = CDate(Data)
            rs = fConsulta("SELECT pfuCodLotacao FROM PESSOA_FUNC WHERE pfuCodPessoa = ?", CodPessoa)
            If Not rs.EOF Then LotacaoAtual = Trim(rs.Fields("pfuCodLotacao").Value & "")
            ' Movements of the day count (a transfer on the date itself is in force), hence the < next day.
            rs = fConsulta("SELECT hmvCodLotacao, hmvTipoMovimentacao FROM HIST_MOVIMENTACAO" &
                           " WHERE hmvCodPessoa = ? AND hmvCodEmpresa = ? AND hmvDataMovimentacao < ?" &
                           " AND hmvCodLotacao IS NOT NULL AND hmvCodLotacao <> ''" &
                           " ORDER BY hmvDataMovimentacao DESC", CodPessoa, EmpresaAtual, dData.Date.AddDays(1))
            If rs.EOF Then Return False
            LotacaoData = Trim(rs.Fields("hmvCodLotacao").Value & "")
            TipoMovimentacao = Trim(rs.Fields("hmvTipoMovimentacao").Value & "")
            Return LotacaoData <> ""
        End Function

        ''' <summary>The name of rubric group CodGrupo of company CodEmpresa (GRUPO); "" when absent.</summary>
        Public Function CR_fGetNomeGrupo(ByVal CodEmpresa As String, ByVal CodGrupo As Object) As String
            Dim rs As ADODB.Recordset
            If Not IsNumeric(CodGrupo) Then Return ""
            rs = fConsulta("SELECT grpDenominacao FROM GRUPO WHERE grpCodEmpresa = ? AND grpCodGrupo = ?", CodEmpresa, CInt(CodGrupo))
            If rs.EOF Then Return ""
            Return Trim(rs.Fields("grpDenominacao").Value & "")
        End Function

        ''' <summary>The person's type code (PESSOA_PESS.pesTipoPessoa); "" when the person is unknown.</summary>
        Public Function CR_fGetTipoPessoa(ByVal CodPessoa As Object) As String
            Dim rs As ADODB.Recordset
            rs = fConsulta("SELECT pesTipoPessoa FROM PESSOA_PESS WHERE pesCodPessoa = ?", CodPessoa)
            If rs.EOF Then Return ""
            Return Trim(rs.Fields("pesTipoPessoa").Value & "")
        End Function

        ''' <summary>
        ''' Fills a list with the salary-change reasons (TIPO_ALTERACAO_SALARIAL), "code - description" in
        ''' code order: the screen reads the code as the text up to the blank before the hyphen, the
        ''' value of RGL_HISTORICO_SALARIAL.codMotivo.
        ''' </summary>
        Public Sub CR_sCarregaTpAltSal(ByVal Lista As Object)
            Dim rs As ADODB.Recordset
            Dim iRet As Short
            Try
                Lista.Clear()
                rs = fConsulta("SELECT tasCodMotivo, tasDenominacao FROM TIPO_ALTERACAO_SALARIAL ORDER BY tasCodMotivo")
                Do While Not rs.EOF
                    Lista.AddItem(Trim(rs.Fields("tasCodMotivo").Value & "") & " - " & Trim(rs.Fields("tasDenominacao").Value & ""))
                    rs.MoveNext()
                Loop
            Catch ex As Exception
                iRet = oErr.CR_TrataErros(Err.Number, ex.Message, 0, "Carga de Motivos de Alteração Salarial")
            End Try
        End Sub

        ''' <summary>What was typed in a text box (see CRLib80.CRBiblioteca.GetTextBoxValue).</summary>
        Public Function GetTextBoxValue(ByVal Ctl As Object) As String
            Return CRLib80.CRBiblioteca.GetTextBoxValue(Ctl)
        End Function

    End Class

End Namespace
