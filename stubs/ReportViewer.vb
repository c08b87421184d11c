' Stand-in for the report viewer (Microsoft.Reporting.WinForms), which no registry here serves.
' Only the members that rptcomprobante uses: a plain control that, on RefreshReport, shows the
' rows of its first data source in a read-only grid. The .rdlc layout is not rendered.
Namespace Global.Microsoft.Reporting.WinForms

    Public Class ReportViewer
        Inherits UserControl

        Public ReadOnly Property LocalReport As New LocalReport
        Public ReadOnly Property ServerReport As New ServerReport
        Public ReadOnly Grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}

        Public Sub New()
            Controls.Add(Grid)
        End Sub

        Public Sub RefreshReport()
            If LocalReport.DataSources.Count > 0 Then
                Grid.DataSource = LocalReport.DataSources(0).Value
            Else
                Grid.DataSource = Nothing
            End If
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportEmbeddedResource As String
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
    End Class

    Public Class ServerReport
        Public Property BearerToken As String
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New(name As String, value As Object)
            Me.Name = name
            Me.Value = value
        End Sub
    End Class

End Namespace
