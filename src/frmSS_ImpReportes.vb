Imports System.Drawing.Printing
''' <summary>
''' Previews and prints the rows of modDataView under the title mTit, one line a row.
''' </summary>
Public Class frmSS_ImpReportes
    ''' <summary>
    ''' Index of the next row of modDataView to draw; it carries over between PrintPage calls so
    ''' each page resumes where the last stopped.
    ''' </summary>
    Private intRenglon As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmSS_ImpReportes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = mTit
        pdcReporte.DocumentName = mTit
        ppcReporte.InvalidatePreview()
    End Sub

    Private Sub btnImprimir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImprimir.Click
        Try
            ' The preview leaves its own controller on the document under Mono: print to the printer.
            pdcReporte.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController)
            pdcReporte.Print()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub pdcReporte_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs) Handles pdcReporte.BeginPrint
        ' Each pass, preview or print, starts from the first row; without this a print after the
        ' preview would find every row already used.
        intRenglon = 0
    End Sub

    Private Sub pdcReporte_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles pdcReporte.PrintPage
        Dim fntLetra As New Font("Courier New", 8)
        Dim sngY As Single = e.MarginBounds.Top
        e.Graphics.DrawString(mTit, New Font("Arial", 12, FontStyle.Bold), Brushes.Black, e.MarginBounds.Left, sngY)
        sngY += 30
        ' Rows are drawn until the list ends or the line position reaches the bottom margin.
        Do While intRenglon < modDataView.Count AndAlso sngY < e.MarginBounds.Bottom
            e.Graphics.DrawString(String.Join("  ", modDataView(intRenglon).Row.ItemArray.Select(Function(objValor) objValor.ToString.Trim)), fntLetra, Brushes.Black, e.MarginBounds.Left, sngY)
            sngY += fntLetra.GetHeight(e.Graphics)
            intRenglon += 1
        Loop
        ' Another page is requested while rows remain: 120 rows at 50 a page give pages of 50, 50
        ' and 20, and then intRenglon equals Count.
        e.HasMorePages = intRenglon < modDataView.Count
    End Sub
End Class
