' Stand-in for the report renderer: the real renderer cannot be had here, so this plain engine
' takes its place (see ReportRenderer.vb for what it does and the report file format).
Option Strict On
Option Explicit On

Imports System.Text
Imports System.Windows.Forms

Namespace ReportEngine

  ''' <summary>
  ''' The plain preview: a read-only text box with the title and the formula values above a
  ''' read-only grid of the rows. Shown modeless; default fonts only (Mono may lack others).
  ''' </summary>
  Public Class PreviewWindow
    Inherits Form

    Private ReadOnly mHeader As TextBox
    Private ReadOnly mGrid As DataGridView

    Public Sub New()
      Text = "Relatório"
      StartPosition = FormStartPosition.CenterScreen
      Size = New Drawing.Size(900, 600)
      ShowInTaskbar = True

      mGrid = New DataGridView With {
        .Name = "grdLinhas",
        .Dock = DockStyle.Fill,
        .ReadOnly = True,
        .AllowUserToAddRows = False,
        .AllowUserToDeleteRows = False,
        .RowHeadersVisible = False,
        .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
      mHeader = New TextBox With {
        .Name = "txtCabecalho",
        .Dock = DockStyle.Top,
        .Multiline = True,
        .ReadOnly = True,
        .ScrollBars = ScrollBars.Vertical,
        .Height = 120}
      ' Cells show values as the output file writes them (dates yyyy-MM-dd, invariant numbers).
      AddHandler mGrid.CellFormatting, AddressOf FormatCell
      ' Fill first, then Top, so the grid takes the room left under the header.
      Controls.Add(mGrid)
      Controls.Add(mHeader)
    End Sub

    Private Sub FormatCell(sender As Object, e As DataGridViewCellFormattingEventArgs)
      If e.Value IsNot Nothing AndAlso Not TypeOf e.Value Is String Then
        e.Value = ReportText.Format(e.Value)
        e.FormattingApplied = True
      End If
    End Sub

    Public ReadOnly Property HeaderText As String
      Get
        Return mHeader.Text
      End Get
    End Property

    Public ReadOnly Property Grid As DataGridView
      Get
        Return mGrid
      End Get
    End Property

    ''' <summary>Fills the window from a rendered result (title, formula values, rows).</summary>
    Public Sub Fill(result As ReportResult)
      Text = result.WindowTitle
      Dim sb As New StringBuilder
      sb.Append(result.Title).Append(vbCrLf)
      For Each f As FormulaField In result.Fields
        sb.Append(f.Name).Append(": ").Append(f.DisplayText).Append(vbCrLf)
      Next
      Dim count As Integer = If(result.Table Is Nothing, 0, result.Table.Rows.Count)
      sb.Append("Registros: ").Append(count.ToString(Globalization.CultureInfo.InvariantCulture))
      mHeader.Text = sb.ToString()
      mGrid.DataSource = result.Table
    End Sub

    ''' <summary>Opens a new modeless preview for the result and returns it.</summary>
    Public Shared Function ShowResult(result As ReportResult) As PreviewWindow
      Dim w As New PreviewWindow
      w.Fill(result)
      w.Show()
      Return w
    End Function
  End Class

End Namespace
