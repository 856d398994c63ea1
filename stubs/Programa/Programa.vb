' Stand-in for the host programs the module starts, which are not to be had here. Copied beside the
' program as calc.exe (the calculator), Ajuda.exe (the help viewer: opens the file given) and
' Gravador.exe (the screen recorder); it takes its part from the name it was started under.
Imports System.Drawing
Imports System.Windows.Forms

Public Module Programa

    Public Sub Main(args As String())
        Dim nome = IO.Path.GetFileNameWithoutExtension(Environment.GetCommandLineArgs()(0)).ToLowerInvariant()
        Dim f As New Form With {.Size = New Size(360, 220), .StartPosition = FormStartPosition.CenterScreen}
        Dim texto As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ScrollBars = ScrollBars.Vertical}
        f.Controls.Add(texto)
        Select Case nome
            Case "calc"
                f.Text = "Calculadora"
                Dim conta As New TextBox With {.Dock = DockStyle.Top}
                texto.ReadOnly = True
                AddHandler conta.KeyDown, Sub(s, e)
                                              If e.KeyCode <> Keys.Enter Then Return
                                              Try
                                                  texto.AppendText(conta.Text & " = " & Convert.ToString(New DataTable().Compute(conta.Text, "")) & Environment.NewLine)
                                              Catch ex As Exception
                                                  texto.AppendText(conta.Text & ": " & ex.Message & Environment.NewLine)
                                              End Try
                                              conta.Clear()
                                          End Sub
                f.Controls.Add(conta)
            Case "ajuda"
                Dim arquivo = If(args.Length > 0, args(0), "")
                f.Text = "Ajuda - " & IO.Path.GetFileName(arquivo)
                texto.ReadOnly = True
                texto.Text = If(IO.File.Exists(arquivo), IO.File.ReadAllText(arquivo), "Arquivo de ajuda não encontrado: " & arquivo)
            Case Else
                f.Text = "Gravador de Tela"
                texto.ReadOnly = True
                Dim inicio = Date.Now
                Dim t As New Timer With {.Interval = 1000, .Enabled = True}
                AddHandler t.Tick, Sub() texto.Text = "Gravando a tela: " & CInt((Date.Now - inicio).TotalSeconds) & " s"
        End Select
        Application.Run(f)
    End Sub

End Module
