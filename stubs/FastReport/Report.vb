' Stand-in for the FastReport report engine: it keeps the template's pages, the registered tables,
' relations and parameters that the program hands it, and Show/Design open a plain window that
' lists them. It prints and designs nothing.
Imports System.Text

Namespace FastReport

    Public Class Watermark
        Public Property Enabled As Boolean
        Public Property Text As String
    End Class

    Public Class ReportPage
        Public Property Name As String
        Public Property Watermark As Watermark
    End Class

    Public Class EmailSettings
        Public Property Recipients As String()

        Public Sub Clear()
            Recipients = Nothing
        End Sub
    End Class

    Public Class Report
        Implements IDisposable

        Public ReadOnly Property Dictionary As New Data.Dictionary
        Public ReadOnly Property Pages As New List(Of Object)
        Public ReadOnly Property EmailSettings As New EmailSettings
        Private ReadOnly Parameters As New Dictionary(Of String, Object)
        Private sTemplate As String = ""

        ''' <summary>Reads the pages of a report template (.frx, an XML file).</summary>
        Public Sub Load(fileName As String)
            sTemplate = fileName
            Pages.Clear()
            ' Load only collects the name of each ReportPage element here, while FastReport's Load
            ' reads the whole template, including its bands, objects and data settings.
            For Each page In XDocument.Load(IO.File.OpenRead(fileName)).Descendants("ReportPage")
                Pages.Add(New ReportPage With {.Name = CStr(page.Attribute("Name"))})
            Next
        End Sub

        ''' <summary>Registers each table of the data set under its own name, not yet enabled.</summary>
        Public Sub RegisterData(data As DataSet)
            For Each table As DataTable In data.Tables
                Dictionary.DataSources.Add(New Data.DataSourceBase With {.Name = table.TableName, .Alias = table.TableName, .Table = table})
            Next
        End Sub

        Public Function GetDataSource([alias] As String) As Data.DataSourceBase
            Return Dictionary.DataSources.FindByAlias([alias])
        End Function

        Public Sub SetParameterValue(name As String, value As Object)
            Parameters(name) = value
        End Sub

        Public Sub Show()
            ' Show renders nothing in this stub and only opens a window listing what the report
            ' was given, unlike FastReport, which prepares the report and shows its preview.
            OpenWindow("Report")
        End Sub

        Public Sub Design()
            ' Design opens the same listing window with another title, rather than FastReport's
            ' report designer.
            OpenWindow("Report designer")
        End Sub

        ''' <summary>Lists everything the report was given.</summary>
        Private Function Describe() As String
            Dim sb As New StringBuilder
            sb.AppendLine("Template: " & sTemplate)
            For Each page As ReportPage In Pages.OfType(Of ReportPage)()
                If page.Watermark IsNot Nothing AndAlso page.Watermark.Enabled Then sb.AppendLine("Watermark: " & page.Watermark.Text)
            Next
            sb.AppendLine("Parameters:")
            For Each p In Parameters
                sb.AppendLine("  " & p.Key & " = " & Convert.ToString(p.Value))
            Next
            sb.AppendLine("Relations:")
            For Each r As Data.Relation In Dictionary.Relations
                sb.AppendLine("  " & r.Name & ": " & r.ParentDataSource.Alias & "(" & String.Join(",", r.ParentColumns) & ") -> " & r.ChildDataSource.Alias & "(" & String.Join(",", r.ChildColumns) & ")")
            Next
            For Each source As Data.DataSourceBase In Dictionary.DataSources.Where(Function(d) d.Enabled)
                sb.AppendLine("Table " & source.Alias & " (" & source.Table.Rows.Count & " rows):")
                sb.AppendLine("  " & String.Join(vbTab, source.Table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each row As DataRow In source.Table.Rows
                    sb.AppendLine("  " & String.Join(vbTab, row.ItemArray.Select(Function(v) Convert.ToString(v))))
                Next
            Next
            Return sb.ToString
        End Function

        Private Sub OpenWindow(title As String)
            Dim window As New Form With {.Name = "FastReportWindow", .Text = title & " - " & IO.Path.GetFileName(sTemplate), .Width = 900, .Height = 600}
            Dim text As New TextBox With {.Name = "txtReport", .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Text = Describe().Replace(Environment.NewLine, vbCrLf)}
            window.Controls.Add(text)
            window.Show()
            text.Select()
            text.Select(0, 0)
        End Sub

        ''' <summary>
        ''' Dispose has an empty body here and releases nothing, unlike FastReport's Report.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
