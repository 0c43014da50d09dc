' Stand-in for the Microsoft ReportViewer WinForms control (Microsoft.Reporting.WinForms), whose
' package is not served here. It renders no report layout: RefreshReport reads the embedded RDLC,
' and shows each of its data sets as a read-only grid, one column per field, filled from the
' ReportDataSource of the same name. What it cannot show, it shows as text instead.

Public Class ReportDataSource
    Public Property Name As String
    Public Property Value As Object
End Class

Public Class LocalReport
    Private _reportEmbeddedResource As String

    Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)

    ' The assembly whose code set ReportEmbeddedResource holds the report definition.
    Friend Property ResourceAssembly As Assembly

    Public Property ReportEmbeddedResource As String
        Get
            Return _reportEmbeddedResource
        End Get
        <MethodImpl(MethodImplOptions.NoInlining)>
        Set(value As String)
            _reportEmbeddedResource = value
            ResourceAssembly = Assembly.GetCallingAssembly()
        End Set
    End Property
End Class

Public Class ReportViewer
    Inherits Control

    Public ReadOnly Property LocalReport As New LocalReport

    Public Sub RefreshReport()
        Controls.Clear()
        Try
            Dim stream = If(LocalReport.ResourceAssembly Is Nothing, Nothing,
                            LocalReport.ResourceAssembly.GetManifestResourceStream(LocalReport.ReportEmbeddedResource))
            If stream Is Nothing Then
                Throw New InvalidOperationException("The report definition '" & LocalReport.ReportEmbeddedResource & "' is not an embedded resource.")
            End If
            Dim dataSets As List(Of XElement)
            Using stream
                dataSets = XDocument.Load(stream).Descendants().Where(Function(e) e.Name.LocalName = "DataSet").ToList()
            End Using
            For Each dataSet In dataSets
                Dim name = CStr(dataSet.Attribute("Name"))
                Dim source = LocalReport.DataSources.FirstOrDefault(Function(s) s.Name = name)
                If source Is Nothing Then
                    Throw New InvalidOperationException("No data source was supplied for the report's data set '" & name & "'.")
                End If
                Dim grid As New DataGridView With {.ReadOnly = True, .AllowUserToAddRows = False, .AllowUserToDeleteRows = False,
                                                   .AutoGenerateColumns = False, .Dock = DockStyle.Fill, .Name = name}
                For Each field In dataSet.Descendants().Where(Function(e) e.Name.LocalName = "Field")
                    Dim column As New DataGridViewTextBoxColumn With {.HeaderText = CStr(field.Attribute("Name")),
                        .DataPropertyName = field.Elements().First(Function(e) e.Name.LocalName = "DataField").Value}
                    If field.Elements().Any(Function(e) e.Name.LocalName = "TypeName" AndAlso e.Value = "System.DateTime") Then
                        column.DefaultCellStyle.Format = "d"
                    End If
                    grid.Columns.Add(column)
                Next
                grid.DataSource = source.Value
                Controls.Add(grid)
            Next
        Catch ex As Exception
            Controls.Clear()
            Controls.Add(New Label With {.Text = ex.Message, .Dock = DockStyle.Fill, .Name = "Error"})
        End Try
    End Sub
End Class
