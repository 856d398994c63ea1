Option Strict Off
Option Explicit On
Imports System.Windows.Forms

Namespace Global.CRPLst80

    ''' <summary>How the pick list is shown. Every kind lists the two columns the same way.</summary>
    Public Enum crEnumTipoPickList
        CR_PL_LISTA_SIMPLES = 0
        PLSimples = 0
        crPickList = 0
        crTabela = 1
    End Enum

    ''' <summary>
    ''' The pick list: Ativa() lists Campo1 (code) and Campo2 (description) of
    ''' "SELECT Campo1, Campo2 FROM " &amp; Sql &amp; order — Sql is the caller's text after FROM
    ''' (table and WHERE), order is SqlOrdCod or SqlOrdAlfa ("ORDER BY" added when missing) — in a
    ''' modal dialog (fPickList, shown with Show(1), so VB6Methods.ModalHandler can answer it). A row
    ''' picked (double click or OK) raises Change(Indice, True) with Retorno1/Retorno2 = its code and
    ''' description; a cancel raises Change(Indice, False) with both empty. Errors raise TrapError.
    ''' </summary>
    Public Class PL
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Public Event Change(ByVal Indice As Short, ByVal Status As Boolean)
        Public Event TrapError(ByVal Tipo As Short, ByVal CodErro As Integer, ByVal Descricao As String, ByVal OndeOcorreu As String)

        ''' <summary>The Tipo given to TrapError: the list could not be read or shown.</summary>
        Public Const ERRO_PICKLIST As Short = 1

        Private mTipo As crEnumTipoPickList = crEnumTipoPickList.CR_PL_LISTA_SIMPLES
        Private mTitulo As String = ""
        Private mCampo1 As String = ""
        Private mCampo2 As String = ""
        Private mSql As String = ""
        Private mSqlOrdCod As String = ""
        Private mSqlOrdAlfa As String = ""
        Private mDBClasse As Short
        Private mDBConexao As ADODB.Connection
        Private mIndice As Short
        Private mRetorno1 As String = ""
        Private mRetorno2 As String = ""
        Private mInvisivel As Boolean
        Private mKeyPreview As Boolean

        Public Sub New()
            MyBase.New()
            Size = New Size(22, 22)
            BorderStyle = BorderStyle.FixedSingle
        End Sub

        Public Property Tipo As crEnumTipoPickList
            Get
                Return mTipo
            End Get
            Set(ByVal value As crEnumTipoPickList)
                mTipo = value
            End Set
        End Property

        ''' <summary>The dialog's caption.</summary>
        Public Property Titulo As String
            Get
                Return mTitulo
            End Get
            Set(ByVal value As String)
                mTitulo = If(value, "")
            End Set
        End Property

        ''' <summary>The code column.</summary>
        Public Property Campo1 As String
            Get
                Return mCampo1
            End Get
            Set(ByVal value As String)
                mCampo1 = If(value, "")
            End Set
        End Property

        ''' <summary>The description column.</summary>
        Public Property Campo2 As String
            Get
                Return mCampo2
            End Get
            Set(ByVal value As String)
                mCampo2 = If(value, "")
            End Set
        End Property

        ''' <summary>
        ''' The query after FROM: the table, and a WHERE where the caller gives one. A new query drops
        ''' the orders of the last one (the callers set Sql first, then the orders they need).
        ''' </summary>
        Public Property Sql As String
            Get
                Return mSql
            End Get
            Set(ByVal value As String)
                mSql = If(value, "")
                mSqlOrdCod = ""
                mSqlOrdAlfa = ""
            End Set
        End Property

        ''' <summary>The order by code, with or without "ORDER BY".</summary>
        Public Property SqlOrdCod As String
            Get
                Return mSqlOrdCod
            End Get
            Set(ByVal value As String)
                mSqlOrdCod = If(value, "")
            End Set
        End Property

        ''' <summary>The alphabetical order, with or without "ORDER BY".</summary>
        Public Property SqlOrdAlfa As String
            Get
                Return mSqlOrdAlfa
            End Get
            Set(ByVal value As String)
                mSqlOrdAlfa = If(value, "")
            End Set
        End Property

        Public Property DBClasse As Short
            Get
                Return mDBClasse
            End Get
            Set(ByVal value As Short)
                mDBClasse = value
            End Set
        End Property

        Public Property DBConexao As ADODB.Connection
            Get
                Return mDBConexao
            End Get
            Set(ByVal value As ADODB.Connection)
                mDBConexao = value
            End Set
        End Property

        ''' <summary>Handed back in Change, so the caller knows which of its pick buttons asked.</summary>
        Public Property Indice As Short
            Get
                Return mIndice
            End Get
            Set(ByVal value As Short)
                mIndice = value
            End Set
        End Property

        ''' <summary>The code picked ("" after a cancel).</summary>
        Public ReadOnly Property Retorno1 As String
            Get
                Return mRetorno1
            End Get
        End Property

        ''' <summary>The description picked ("" after a cancel).</summary>
        Public ReadOnly Property Retorno2 As String
            Get
                Return mRetorno2
            End Get
        End Property

        ''' <summary>True: the control is not seen on the screen (only its dialog is).</summary>
        Public Property InvisibleAtRuntime As Boolean
            Get
                Return mInvisivel
            End Get
            Set(ByVal value As Boolean)
                mInvisivel = value
                If Not DesignMode Then Visible = Not value
            End Set
        End Property

        ''' <summary>Handed to the dialog: its keys (Enter, Esc, typing to locate) go to the dialog first.</summary>
        Public Property KeyPreview As Boolean
            Get
                Return mKeyPreview
            End Get
            Set(ByVal value As Boolean)
                mKeyPreview = value
            End Set
        End Property

        ''' <summary>Lists the rows, shows the dialog (modal) and raises Change with the answer.</summary>
        Public Sub Ativa()
            Dim oLinhas As List(Of String())
            Dim frm As fPickList
            Dim bEscolheu As Boolean

            mRetorno1 = ""
            mRetorno2 = ""
            oLinhas = fLinhas(False)
            If oLinhas Is Nothing Then Exit Sub

            Try
                frm = New fPickList(Me, oLinhas)
                frm.KeyPreview = mKeyPreview
                frm.Show(1)
                bEscolheu = frm.Confirmado
                If bEscolheu Then
                    mRetorno1 = frm.CodigoEscolhido
                    mRetorno2 = frm.DescricaoEscolhida
                End If
                ' A dialog left open (an answer that neither confirmed nor cancelled) is let go too.
                VisualBasic6_Support.Forms6.Remove(frm)
                If Not frm.IsDisposed Then frm.Dispose()
            Catch ex As Exception
                RaiseEvent TrapError(ERRO_PICKLIST, Err.Number, ex.Message, "PL.Ativa")
                Exit Sub
            End Try
            RaiseEvent Change(mIndice, bEscolheu)
        End Sub

        ''' <summary>The SELECT the list runs: the caller's text with the columns and the order added.</summary>
        Public Function fMontaSql(ByVal Alfabetica As Boolean) As String
            Dim sFrom As String = Trim(mSql)
            Dim sOrdem As String
            If Not sFrom.StartsWith("FROM ", StringComparison.OrdinalIgnoreCase) Then sFrom = "FROM " & sFrom
            sOrdem = Trim(If(Alfabetica, mSqlOrdAlfa, mSqlOrdCod))
            If sOrdem = "" Then sOrdem = If(Alfabetica, mCampo2, mCampo1)
            If Not System.Text.RegularExpressions.Regex.IsMatch(sOrdem, "^ORDER\s+BY\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
                sOrdem = "ORDER BY " & sOrdem
            End If
            ' A query that already has its order keeps it.
            If System.Text.RegularExpressions.Regex.IsMatch(sFrom, "\bORDER\s+BY\b", System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then sOrdem = ""
            Return Trim("SELECT " & mCampo1 & ", " & mCampo2 & " " & sFrom & " " & sOrdem)
        End Function

        ''' <summary>The rows (code, description) in that order; Nothing after an error (TrapError raised).</summary>
        Friend Function fLinhas(ByVal Alfabetica As Boolean) As List(Of String())
            Dim rs As ADODB.Recordset
            Dim oLinhas As New List(Of String())
            Try
                If mDBConexao Is Nothing Then
                    RaiseEvent TrapError(ERRO_PICKLIST, 3709, "A conexão com o banco de dados não foi informada.", "PL.Ativa")
                    Return Nothing
                End If
                rs = mDBConexao.Execute(fMontaSql(Alfabetica))
                Do While Not rs.EOF
                    oLinhas.Add(New String() {fTexto(rs.Fields(0).Value), fTexto(rs.Fields(1).Value)})
                    rs.MoveNext()
                Loop
                rs.Close()
            Catch ex As Exception
                RaiseEvent TrapError(ERRO_PICKLIST, Err.Number, ex.Message, "PL.Ativa")
                Return Nothing
            End Try
            Return oLinhas
        End Function

        Private Shared Function fTexto(ByVal Valor As Object) As String
            If Valor Is Nothing OrElse IsDBNull(Valor) Then Return ""
            Return CStr(Valor)
        End Function

        Private Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Private Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' The pick list's dialog. A test answering it through VB6Methods.ModalHandler picks a row
    ''' (Seleciona / SelecionaCodigo / Localiza) and calls Confirma(), or calls Cancela().
    ''' </summary>
    Public Class fPickList
        Inherits VBLibrary.VB6Form

        Private ReadOnly mPL As PL
        Private mLinhas As List(Of String())
        Private mAlfabetica As Boolean
        Private mConfirmado As Boolean
        Private mCodigo As String = ""
        Private mDescricao As String = ""
        Private mCarregando As Boolean
        Private mSelecionada As Integer = -1
        Private mSelecionando As Boolean

        Public WithEvents lvLista As ListView
        Public WithEvents optCodigo As RadioButton
        Public WithEvents optAlfabetica As RadioButton
        Public WithEvents txtLocaliza As TextBox
        Public WithEvents cmdOK As Button
        Public WithEvents cmdCancela As Button
        Public lblLocaliza As Label
        Public lblStatus As Label

        Friend Sub New(ByVal Dono As PL, ByVal Linhas As List(Of String()))
            MyBase.New()
            mPL = Dono
            Text = If(Dono.Titulo = "", "Seleção", Dono.Titulo)
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            ShowInTaskbar = False
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(440, 360)
            Font = Dono.Font

            optCodigo = New RadioButton With {.Name = "optCodigo", .Text = "Por código", .Checked = True, .AutoSize = True, .Location = New Point(10, 10)}
            optAlfabetica = New RadioButton With {.Name = "optAlfabetica", .Text = "Por descrição", .AutoSize = True, .Location = New Point(120, 10)}
            lblLocaliza = New Label With {.Name = "lblLocaliza", .Text = "Localizar:", .AutoSize = True, .Location = New Point(10, 41)}
            txtLocaliza = New TextBox With {.Name = "txtLocaliza", .Location = New Point(80, 38), .Width = 350}
            lvLista = New ListView With {
                .Name = "lvLista",
                .View = View.Details,
                .FullRowSelect = True,
                .HideSelection = False,
                .MultiSelect = False,
                .GridLines = True,
                .Location = New Point(10, 68),
                .Size = New Size(420, 240)}
            lvLista.Columns.Add("Código", 110)
            lvLista.Columns.Add("Descrição", 285)
            lblStatus = New Label With {.Name = "lblStatus", .AutoSize = True, .Location = New Point(10, 322)}
            cmdOK = New Button With {.Name = "cmdOK", .Text = "&OK", .Location = New Point(264, 317), .Size = New Size(80, 26)}
            cmdCancela = New Button With {.Name = "cmdCancela", .Text = "&Cancelar", .Location = New Point(350, 317), .Size = New Size(80, 26)}
            Controls.AddRange(New Control() {optCodigo, optAlfabetica, lblLocaliza, txtLocaliza, lvLista, lblStatus, cmdOK, cmdCancela})
            AcceptButton = cmdOK
            CancelButton = cmdCancela
            sMostra(Linhas)
        End Sub

        ''' <summary>True once a row was confirmed.</summary>
        Public ReadOnly Property Confirmado As Boolean
            Get
                Return mConfirmado
            End Get
        End Property

        Public ReadOnly Property CodigoEscolhido As String
            Get
                Return mCodigo
            End Get
        End Property

        Public ReadOnly Property DescricaoEscolhida As String
            Get
                Return mDescricao
            End Get
        End Property

        ''' <summary>The number of rows listed.</summary>
        Public ReadOnly Property Linhas As Integer
            Get
                Return mLinhas.Count
            End Get
        End Property

        Public ReadOnly Property Codigo(ByVal Linha As Integer) As String
            Get
                Return mLinhas(Linha)(0)
            End Get
        End Property

        Public ReadOnly Property Descricao(ByVal Linha As Integer) As String
            Get
                Return mLinhas(Linha)(1)
            End Get
        End Property

        ''' <summary>The row selected (-1: none).</summary>
        Public ReadOnly Property LinhaSelecionada As Integer
            Get
                Return mSelecionada
            End Get
        End Property

        ''' <summary>Selects a row by position (0-based).</summary>
        Public Sub Seleciona(ByVal Linha As Integer)
            mSelecionando = True
            Try
                lvLista.SelectedIndices.Clear()
                If Linha < 0 OrElse Linha >= lvLista.Items.Count Then
                    mSelecionada = -1
                    Exit Sub
                End If
                mSelecionada = Linha
                lvLista.Items(Linha).Selected = True
                lvLista.Items(Linha).Focused = True
                If lvLista.IsHandleCreated Then lvLista.EnsureVisible(Linha)
            Finally
                mSelecionando = False
            End Try
        End Sub

        ''' <summary>Selects the row of that code; False when it is not listed.</summary>
        Public Function SelecionaCodigo(ByVal Codigo As String) As Boolean
            Dim i As Integer
            For i = 0 To mLinhas.Count - 1
                If String.Equals(Trim(mLinhas(i)(0)), Trim(Codigo), StringComparison.OrdinalIgnoreCase) Then
                    Seleciona(i)
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Selects the first row whose code (order by code) or description (alphabetical order)
        ''' starts with the text, else the first whose other column does; False when none does.
        ''' </summary>
        Public Function Localiza(ByVal Texto As String) As Boolean
            Dim i As Integer
            Dim iCol As Integer = If(mAlfabetica, 1, 0)
            Dim iVez As Integer
            Texto = Trim(If(Texto, ""))
            If Texto = "" Then Return False
            For iVez = 1 To 2
                For i = 0 To mLinhas.Count - 1
                    If Trim(mLinhas(i)(iCol)).StartsWith(Texto, StringComparison.CurrentCultureIgnoreCase) Then
                        Seleciona(i)
                        Return True
                    End If
                Next
                iCol = 1 - iCol
            Next
            Return False
        End Function

        ''' <summary>Lists the rows again in the order by code (False) or alphabetical (True).</summary>
        Public Sub Ordena(ByVal Alfabetica As Boolean)
            If Alfabetica = mAlfabetica Then Exit Sub
            Dim oLinhas As List(Of String()) = mPL.fLinhas(Alfabetica)
            If oLinhas Is Nothing Then
                ' The error went to TrapError; the list stays as it was.
                mCarregando = True
                optCodigo.Checked = Not mAlfabetica
                optAlfabetica.Checked = mAlfabetica
                mCarregando = False
                Exit Sub
            End If
            mAlfabetica = Alfabetica
            mCarregando = True
            optCodigo.Checked = Not Alfabetica
            optAlfabetica.Checked = Alfabetica
            mCarregando = False
            sMostra(oLinhas)
        End Sub

        ''' <summary>The OK button: takes the selected row and closes. False when no row is selected.</summary>
        Public Function Confirma() As Boolean
            Dim i As Integer = LinhaSelecionada
            If i < 0 Then Return False
            mCodigo = mLinhas(i)(0)
            mDescricao = mLinhas(i)(1)
            mConfirmado = True
            VBLibrary.VB6Methods.Unload6(Me)
            Return True
        End Function

        ''' <summary>The Cancel button: closes with nothing picked.</summary>
        Public Sub Cancela()
            mConfirmado = False
            mCodigo = ""
            mDescricao = ""
            VBLibrary.VB6Methods.Unload6(Me)
        End Sub

        Private Sub sMostra(ByVal oLinhas As List(Of String()))
            Dim l As String()
            mLinhas = oLinhas
            mSelecionada = -1
            lvLista.BeginUpdate()
            lvLista.Items.Clear()
            For Each l In oLinhas
                lvLista.Items.Add(New ListViewItem(l))
            Next
            lvLista.EndUpdate()
            If oLinhas.Count = 0 Then
                lblStatus.Text = "Nenhum registro encontrado."
            Else
                lblStatus.Text = oLinhas.Count & If(oLinhas.Count = 1, " registro", " registros")
                Seleciona(0)
            End If
            cmdOK.Enabled = oLinhas.Count > 0
        End Sub

        Private Sub optCodigo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optCodigo.CheckedChanged
            If Not mCarregando AndAlso optCodigo.Checked Then Ordena(False)
        End Sub

        Private Sub optAlfabetica_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optAlfabetica.CheckedChanged
            If Not mCarregando AndAlso optAlfabetica.Checked Then Ordena(True)
        End Sub

        Private Sub txtLocaliza_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtLocaliza.TextChanged
            Localiza(txtLocaliza.Text)
        End Sub

        Private Sub lvLista_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lvLista.SelectedIndexChanged
            If mSelecionando Then Exit Sub
            mSelecionada = If(lvLista.SelectedIndices.Count = 0, -1, lvLista.SelectedIndices(0))
        End Sub

        Private Sub lvLista_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lvLista.DoubleClick
            Confirma()
        End Sub

        Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOK.Click
            Confirma()
        End Sub

        Private Sub cmdCancela_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancela.Click
            Cancela()
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            ' Under Mono a VB6Form loaded before ShowDialog (as Show(1) does) opens disabled.
            If Not Enabled Then Enabled = True
            txtLocaliza.Focus()
        End Sub
    End Class

End Namespace

Namespace Global.CRPLst80.My

    ''' <summary>The pick list's constants for the screens that import CRPLst80.My.</summary>
    Public Module PLConstantes
        ''' <summary>A free list: the columns and query the caller gives, listed as a simple list.</summary>
        Public Const TIPO_LIVRE As CRPLst80.crEnumTipoPickList = CRPLst80.crEnumTipoPickList.CR_PL_LISTA_SIMPLES
    End Module

End Namespace
