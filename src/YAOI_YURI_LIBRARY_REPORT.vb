''' <summary>
''' On load, fills the return-status table, then renders the report from it.
''' </summary>
Public Class YAOI_YURI_LIBRARY_REPORT

    Private Sub YAOI_YURI_LIBRARY_REPORT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.RETURNSTATUSTableAdapter.Fill(Me.LISDataSet3.RETURNSTATUS)

        ' Runs after the fill so the report shows the loaded rows.
        Me.ReportViewer1.RefreshReport()
    End Sub
End Class
