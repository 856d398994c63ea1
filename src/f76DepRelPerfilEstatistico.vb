' Fills list boxes on a statistical-profile report form with type codes and clears list
' selections. Beneficiary types come from a direct query on TIPBENEF over the shared login
' connection. Dependent types come from stepping through an oTipoDepend set. Both loaders append
' "code-description" items and pass errors to CR_TrataErros before exiting.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports VBLibrary
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class f76DepRelPerfilEstatistico
	Inherits VB6Form

	Private CodPessoa As Integer
	Private P_PesFisJur As Short 'Módulo 7.3 - DEV025484 - 05/08/10
	'INICIO - DEV007979 - 02/04/09 - noite pontos dev
	Private P_PesFisCadastro As Short
	'Módulo 7.3 - DEV025484 - 05/08/10
	Private booTab As Boolean
	'Módulo 7.3 - DEV025484 - 05/08/10
	Private vtTpPess() As Object
	Private vtTpDep() As Object
	Private vtTpBen() As Object

	Dim nroPrm As Short
	Dim intTpRes As Short

	Dim iNroFilial As Short

	Private components As System.ComponentModel.IContainer
	Public cmdPLst As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CommandButton)
	Public opEstrLot As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public txtidade As VBLibrary.VB6ControlArray(Of VBLibrary.VB6TextBox)
	Public Label6 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
	Public Label5 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
	Public Label4 As VBLibrary.VB6ControlArray(Of VBLibrary.VB6Label)
	Public chkcargo As VBLibrary.VB6ControlArray(Of VBLibrary.VB6CheckBox)
	Public optOpcEmis As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)
	Public optOpc As VBLibrary.VB6ControlArray(Of VBLibrary.VB6OptionButton)

	''' <summary>
	''' Appends one "cadCodDetAssunto-cadDenominacao" item per TIPBENEF row without clearing the
	''' list first, so a second call duplicates every entry.
	''' </summary>
	Private Sub sCarregaTpBen(ByRef pLstTpBen As VB6ListBox)

		Dim sSql As String
		Dim i As Short
		Dim rs As ADODB.Recordset
		Dim sCod As String

		sSql = ""
		On Error GoTo L1

		sSql = "SELECT * FROM TIPBENEF"
		rs = CR77LibLogin.HSIS.BDConexao.Execute(sSql)

		While Not rs.EOF

			pLstTpBen.AddItem((rs.Fields("cadCodDetAssunto").Value & "-") & rs.Fields("cadDenominacao").Value)


			i = i + 1
			rs.MoveNext()

		End While

L0: 
		' The error handler also jumps here. Errors are ignored during cleanup so that closing the
		' recordset cannot re-enter the handler, and the State check skips a recordset that never
		' opened.
		On Error Resume Next
		If Not rs Is Nothing Then
			If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
		End If
		Exit Sub
L1: 
		CR77Lib.oErr.CR_TrataErros((VB.Err.Number), VB.ErrorToString(), 0, "CarregaTpBenef")
		Resume L0

	End Sub

	Private Sub sCarregaTpDep(ByRef pLstTpDep As VB6ListBox)

		Dim i As Short
		Dim oTpDep As New oTipoDepend

		' SetaConexao runs before On Error GoTo, so a failure here reaches the caller instead of
		' CR_TrataErros.
		CR77LibLogin.SetaConexao(oTpDep.BD)

		On Error GoTo L1

		oTpDep.TotalSet = True
		oTpDep.MontaSet()

		' The loop runs while Retorno stays 0, and LeProximo advances the set. Any other value
		' ends the loop, including one left by MontaSet for an empty set.
		While oTpDep.Retorno = 0
			pLstTpDep.AddItem(oTpDep.TipoDepend & "-" & oTpDep.DescTpDepend)
			i = i + 1
			oTpDep.LeProximo()
		End While

L0: 
		Exit Sub
L1: 
		CR77Lib.oErr.CR_TrataErros((VB.Err.Number), VB.ErrorToString(), 0, "CarregaTpDepend")
		Resume L0

	End Sub

	Private Sub cmdDesmTodos_Click() Handles cmdDesmTodos.Click


		''Parâmetro marcado como False
		Dim i As Short
		' An empty list gives 0 To -1, so the loop body never runs.
		For i = 0 To lstTpPes.Items.Count - 1
			lstTpPes.Selected(i) = False
		Next i

	End Sub

End Class
