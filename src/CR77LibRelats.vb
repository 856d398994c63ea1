' Resets a report manager and sets its preview window's title and viewer buttons.
Imports VBLibrary.VB6Methods

Module CR77LibRelats

    Public Sub CR_s77SetRPreviewDim(ByRef pRpt As CRRelMgr80.CRGerenciadorRelatorios, ByVal pTitulo As String)

        On Error Resume Next

        ' Under On Error Resume Next, a Nothing report skips the reset, and each later member
        ' access fails without stopping the routine.
        If Not IsNothing(pRpt) Then
            pRpt.Reset()
            pRpt.ClearSubRelatorios()
        End If
        pRpt.WindowTitle = "###" & CStr(HSIS.BDClasse) & CStr(HSIS.BDMetodo) & HSIS.BDConexao.ConnectionString

        If Dir6(HSIS.DiretorioRoot & "BIN\LOADING.GIF", FileAttribute.Normal) <> "" Then
            pRpt.WindowTitle = "@@@" & HSIS.DiretorioRoot & "BIN\LOADING.GIF"
        End If

        ' An empty title falls back to a fixed caption; this is the last title assignment, after
        ' the marked ones above.
        If pTitulo = "" Then
            pRpt.WindowTitle = "Imagem do Relatório"
        Else
            pRpt.WindowTitle = pTitulo
        End If

        pRpt.WindowShowGroupTree = True
        pRpt.WindowShowPrintSetupBtn = True
        pRpt.WindowShowSearchBtn = True

    End Sub

End Module
