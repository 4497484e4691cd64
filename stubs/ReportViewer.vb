' Stand-in for the report viewer (Microsoft.Reporting.WinForms), which no package registry serves.
' Only the members that b14 calls. Like the real one it reads the .rdlc at ReportPath, and fails
' where the file is missing or a parameter is not declared in it; it shows plainly the parameter
' values and, as a table, the rows of the data source that the report's data set names.
Imports System.Xml.Linq

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum ProcessingMode
        Local
        Remote
    End Enum

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Class ReportParameter
        Public Property Name As String
        Public Property Values As New List(Of String)

        Public Sub New(ByVal name As String, ByVal value As String)
            Me.Name = name
            Values.Add(value)
        End Sub
    End Class

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(ByVal name As String, ByVal dataSourceValue As Object)
            Me.Name = name
            Value = dataSourceValue
        End Sub
    End Class

    Public Class LocalReport
        Public Property ReportPath As String
        Public ReadOnly Property DataSources As New Collections.ObjectModel.Collection(Of ReportDataSource)
        Friend ReadOnly Thamso As New List(Of ReportParameter)

        Friend Function Mau() As XElement
            Return XDocument.Load(ReportPath.Replace("\", "/")).Root
        End Function

        Friend Function Phan(ByVal ten As String) As IEnumerable(Of XElement)
            Return Mau().Descendants().Where(Function(x) x.Name.LocalName = ten)
        End Function

        Public Sub SetParameters(ByVal parameters As IEnumerable(Of ReportParameter))
            Dim khai As List(Of String) = Phan("ReportParameter").Select(Function(x) x.Attribute("Name").Value).ToList()
            For Each p As ReportParameter In parameters
                If Not khai.Contains(p.Name) Then Throw New ArgumentException("An attempt was made to set a report parameter '" & p.Name & "' that is not defined in this report.")
                Thamso.RemoveAll(Function(q) q.Name = p.Name)
                Thamso.Add(p)
            Next
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl
        Private ReadOnly trang As New TextBox With {.Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9)}
        ''' <summary>
        ''' This stub stores the value but never reads it and always draws from LocalReport. The
        ''' real viewer in Remote mode renders a report held on a report server.
        ''' </summary>
        Public Property ProcessingMode As ProcessingMode
        Public ReadOnly Property LocalReport As New LocalReport

        Public Sub New()
            Controls.Add(trang)
        End Sub

        Public Sub Reset()
            _LocalReport = New LocalReport
            trang.Clear()
        End Sub

        ''' <summary>
        ''' The body is empty in this stub. The real viewer switches to a print-layout preview when
        ''' given PrintLayout.
        ''' </summary>
        Public Sub SetDisplayMode(ByVal mode As DisplayMode)
        End Sub

        ' The parameters, then a table of the data set's fields over the rows of its data source.
        Public Sub RefreshReport()
            Dim trinh As New Text.StringBuilder
            Try
                For Each p As ReportParameter In LocalReport.Thamso
                    trinh.AppendLine(p.Name & ": " & String.Join(", ", p.Values))
                Next
                Dim tap As XElement = LocalReport.Phan("DataSet").First()
                Dim ten As String = tap.Attribute("Name").Value
                Dim truong As List(Of String) = tap.Descendants().Where(Function(x) x.Name.LocalName = "DataField").Select(Function(x) x.Value).ToList()
                Dim nguon As ReportDataSource = LocalReport.DataSources.FirstOrDefault(Function(d) d.Name = ten)
                If nguon Is Nothing Then Throw New InvalidOperationException("A data source instance has not been supplied for the data source '" & ten & "'.")
                Dim bang As New List(Of String()) From {truong.ToArray()}
                For Each r As DataRow In CType(nguon.Value, DataTable).Rows
                    bang.Add(truong.Select(Function(t) r(t).ToString).ToArray())
                Next
                trinh.AppendLine()
                For Each o As String() In bang
                    trinh.AppendLine(String.Join(" | ", o.Select(Function(x, i) x.PadRight(bang.Max(Function(b) b(i).Length)))))
                Next
            Catch ex As Exception
                trinh.AppendLine(ex.Message)
            End Try
            trang.Text = trinh.ToString
        End Sub
    End Class
End Namespace
