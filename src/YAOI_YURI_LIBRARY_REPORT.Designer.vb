<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class YAOI_YURI_LIBRARY_REPORT
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ReportDataSource1 As Microsoft.Reporting.WinForms.ReportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.LISDataSet3 = New LIS.LISDataSet3()
        Me.RETURNSTATUSBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.RETURNSTATUSTableAdapter = New LIS.LISDataSet3TableAdapters.RETURNSTATUSTableAdapter()
        CType(Me.LISDataSet3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RETURNSTATUSBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ReportViewer1
        '
        Me.ReportViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        ReportDataSource1.Name = "LISDATASET"
        ReportDataSource1.Value = Me.RETURNSTATUSBindingSource
        Me.ReportViewer1.LocalReport.DataSources.Add(ReportDataSource1)
        Me.ReportViewer1.LocalReport.ReportEmbeddedResource = "LIS.LISREPORT.rdlc"
        Me.ReportViewer1.Location = New System.Drawing.Point(0, 0)
        Me.ReportViewer1.Name = "ReportViewer1"
        Me.ReportViewer1.Size = New System.Drawing.Size(1128, 432)
        Me.ReportViewer1.TabIndex = 0
        '
        'LISDataSet3
        '
        Me.LISDataSet3.DataSetName = "LISDataSet3"
        Me.LISDataSet3.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'RETURNSTATUSBindingSource
        '
        Me.RETURNSTATUSBindingSource.DataMember = "RETURNSTATUS"
        Me.RETURNSTATUSBindingSource.DataSource = Me.LISDataSet3
        '
        'RETURNSTATUSTableAdapter
        '
        Me.RETURNSTATUSTableAdapter.ClearBeforeFill = True
        '
        'YAOI_YURI_LIBRARY_REPORT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1128, 432)
        Me.Controls.Add(Me.ReportViewer1)
        Me.Name = "YAOI_YURI_LIBRARY_REPORT"
        Me.Text = "YAOI_YURI_LIBRARY_REPORT"
        CType(Me.LISDataSet3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RETURNSTATUSBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents RETURNSTATUSBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents LISDataSet3 As LIS.LISDataSet3
    Friend WithEvents RETURNSTATUSTableAdapter As LIS.LISDataSet3TableAdapters.RETURNSTATUSTableAdapter
End Class
