Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace Global.CRSelFilial80

    ''' <summary>Where CR_Carrega takes the branches from. Both read the company's rows of FILIAL.</summary>
    Public Enum crEnumFilialModoCarga
        crAte_5Filiais = 0
        crTabParam = 1
    End Enum

    ''' <summary>
    ''' The branch selector: a drop-down list of the company's enabled branches (FILIAL), "nnn - name",
    ''' with "TODAS" first when CR_IncluiTODAS and a prompt before everything when CR_IncluiMsgSelecao.
    ''' Each choice raises Resposta(True) — Resposta(False) for the prompt or an empty list — and
    ''' CR_NroFilial is the branch chosen (0 for TODAS or nothing). Errors raise Erro.
    ''' The list is Combo (a VB6ComboBox): setting Combo.ListIndex chooses as the user does.
    ''' </summary>
    Public Class CRFILIAL
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Resposta(ByVal pModo As Boolean)
        Public Event Erro(ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String, ByVal Tipo As Short)

        Public Const TEXTO_TODAS As String = "TODAS"
        Public Const TEXTO_SELECAO As String = "<Selecione a filial>"
        ''' <summary>ItemData of the prompt; TODAS has 0, a branch its number.</summary>
        Private Const ITEM_SELECAO As Integer = -1

        Private WithEvents cboFilial As VBLibrary.VB6ComboBox
        Private mConexao As ADODB.Connection
        Private mDBClasse As Short
        Private mIncluiMsgSelecao As Boolean
        Private mCodEmpresa As String = ""
        Private mIncluiTODAS As Boolean
        Private mModoDeCarga As crEnumFilialModoCarga = crEnumFilialModoCarga.crAte_5Filiais
        Private mUsrNivel As Short
        Private mUsrNome As String = ""
        Private mTipoRestricao As Short
        Private mCarregando As Boolean

        Public Sub New()
            MyBase.New()
            cboFilial = New VBLibrary.VB6ComboBox With {.Name = "cboFilial", .Dock = DockStyle.Top}
            cboFilial.Style = VBLibrary.VBRUN.ComboBoxConstants.vbComboDropdownList
            Controls.Add(cboFilial)
            MinimumSize = New Size(150, 23)
            Size = New Size(250, 24)
        End Sub

        ''' <summary>The drop-down list.</summary>
        Public ReadOnly Property Combo As VBLibrary.VB6ComboBox
            Get
                Return cboFilial
            End Get
        End Property

        Public Property CR_DBConexao As ADODB.Connection
            Get
                Return mConexao
            End Get
            Set(ByVal value As ADODB.Connection)
                mConexao = value
            End Set
        End Property

        Public Property CR_DBClasse As Short
            Get
                Return mDBClasse
            End Get
            Set(ByVal value As Short)
                mDBClasse = value
            End Set
        End Property

        ''' <summary>True: the list starts with a "select the branch" prompt.</summary>
        Public Property CR_IncluiMsgSelecao As Boolean
            Get
                Return mIncluiMsgSelecao
            End Get
            Set(ByVal value As Boolean)
                mIncluiMsgSelecao = value
            End Set
        End Property

        Public Property CR_CodEmpresa As String
            Get
                Return mCodEmpresa
            End Get
            Set(ByVal value As String)
                mCodEmpresa = If(value, "")
            End Set
        End Property

        ''' <summary>True: "TODAS" (all branches, number 0) is offered first.</summary>
        Public Property CR_IncluiTODAS As Boolean
            Get
                Return mIncluiTODAS
            End Get
            Set(ByVal value As Boolean)
                mIncluiTODAS = value
            End Set
        End Property

        Public Property CR_ModoDeCarga As crEnumFilialModoCarga
            Get
                Return mModoDeCarga
            End Get
            Set(ByVal value As crEnumFilialModoCarga)
                mModoDeCarga = value
            End Set
        End Property

        ''' <summary>The user's level, name and restriction type, kept for the caller (FILIAL ties no user to a branch).</summary>
        Public Property CR_UsrNivel As Short
            Get
                Return mUsrNivel
            End Get
            Set(ByVal value As Short)
                mUsrNivel = value
            End Set
        End Property

        Public Property CR_UsrNome As String
            Get
                Return mUsrNome
            End Get
            Set(ByVal value As String)
                mUsrNome = If(value, "")
            End Set
        End Property

        Public Property CR_TipoRestricao As Short
            Get
                Return mTipoRestricao
            End Get
            Set(ByVal value As Short)
                mTipoRestricao = value
            End Set
        End Property

        ''' <summary>The branch chosen: its number, 0 for TODAS, the prompt or nothing chosen.</summary>
        Public ReadOnly Property CR_NroFilial As Short
            Get
                If cboFilial.ListIndex < 0 Then Return 0
                Dim iNro As Integer = cboFilial.ItemData(cboFilial.ListIndex)
                If iNro < 0 Then Return 0
                Return CShort(iNro)
            End Get
        End Property

        ''' <summary>
        ''' Fills the list with the company's enabled branches in number order and chooses the first
        ''' entry (the prompt, TODAS or the first branch), which raises Resposta.
        ''' </summary>
        Public Sub CR_Carrega()
            Dim rs As ADODB.Recordset
            mCarregando = True
            Try
                cboFilial.Clear()
                If mConexao Is Nothing Then
                    mCarregando = False
                    RaiseEvent Erro(3709, "A conexão com o banco de dados não foi informada.", "Seleção de Filial", 0)
                    Exit Sub
                End If
                If mIncluiMsgSelecao Then
                    cboFilial.AddItem(TEXTO_SELECAO)
                    cboFilial.ItemData(cboFilial.NewIndex) = ITEM_SELECAO
                End If
                If mIncluiTODAS Then
                    cboFilial.AddItem(TEXTO_TODAS)
                    cboFilial.ItemData(cboFilial.NewIndex) = 0
                End If
                rs = CR77Lib.fConsultaEm(mConexao, "SELECT filNroFilial, filNomeFilial FROM FILIAL" &
                                         " WHERE filCodEmpresa = ? AND (filHabilitado = 0 OR filHabilitado IS NULL)" &
                                         " ORDER BY filNroFilial", mCodEmpresa)
                Do While Not rs.EOF
                    cboFilial.AddItem(Format(CInt(rs.Fields("filNroFilial").Value), "000") & " - " & Trim(rs.Fields("filNomeFilial").Value & ""))
                    cboFilial.ItemData(cboFilial.NewIndex) = CInt(rs.Fields("filNroFilial").Value)
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                mCarregando = False
                RaiseEvent Erro(Err.Number, ex.Message, "Seleção de Filial", 0)
                Exit Sub
            End Try
            mCarregando = False
            If cboFilial.ListCount > 0 Then
                cboFilial.ListIndex = 0
            Else
                RaiseEvent Resposta(False)
            End If
        End Sub

        Private Sub cboFilial_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFilial.SelectedIndexChanged
            If mCarregando Then Exit Sub
            If cboFilial.ListIndex < 0 Then
                RaiseEvent Resposta(False)
            Else
                RaiseEvent Resposta(cboFilial.ItemData(cboFilial.ListIndex) <> ITEM_SELECAO)
            End If
        End Sub

        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
