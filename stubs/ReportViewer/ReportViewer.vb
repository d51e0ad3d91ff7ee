' Stand-in for the report viewer (namespace Microsoft.Reporting.WinForms), a renderer that is not
' rebuilt: RefreshReport shows the rows of the data sources as plain text, one line a row, with
' the fields the report definition names (all public properties when it can't be found).
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq

Namespace Microsoft.Reporting.WinForms

    Public Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object
    End Class

    Public Class LocalReport
        Public ReadOnly Property DataSources As New Collection(Of ReportDataSource)
        Public Property ReportEmbeddedResource As String

        ''' <summary>The embedded report definition, or Nothing.</summary>
        Friend Function Definition() As XDocument
            For Each asm As Assembly In AppDomain.CurrentDomain.GetAssemblies()
                If asm.IsDynamic OrElse ReportEmbeddedResource Is Nothing Then Continue For
                Using stream As IO.Stream = asm.GetManifestResourceStream(ReportEmbeddedResource)
                    If stream IsNot Nothing Then Return XDocument.Load(stream)
                End Using
            Next
            Return Nothing
        End Function
    End Class

    Public Class ReportViewer
        Inherits UserControl
        Private ReadOnly _text As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill, .ScrollBars = ScrollBars.Both, .WordWrap = False}

        Public Sub New()
            Controls.Add(_text)
        End Sub

        Public ReadOnly Property LocalReport As New LocalReport
        Public Property ShowBackButton As Boolean = True
        Public Property ShowDocumentMapButton As Boolean = True
        Public Property ShowRefreshButton As Boolean = True

        ''' <summary>The report as shown: a header line of field names, then a line a row.</summary>
        Public Overrides Property Text As String
            Get
                Return _text.Text
            End Get
            Set(ByVal value As String)
                _text.Text = value
            End Set
        End Property

        Public Sub Clear()
            _text.Clear()
        End Sub

        ''' <summary>Shows the rows, in the order of the definition's first sort expression.</summary>
        Public Sub RefreshReport()
            Dim report As XDocument = LocalReport.Definition()
            Dim fields As List(Of String) = Nothing, sortBy As String = Nothing
            If report IsNot Nothing Then
                fields = report.Descendants().Where(Function(x) x.Name.LocalName = "DataField").Select(Function(x) x.Value).ToList()
                sortBy = report.Descendants().Where(Function(x) x.Name.LocalName = "SortExpression").Select(Function(x) x.Value.Replace("=Fields!", "").Replace(".Value", "").Trim()).FirstOrDefault()
            End If
            Dim lines As New List(Of String)
            For Each source As ReportDataSource In LocalReport.DataSources
                Dim rows As IEnumerable(Of Object) = TryCast(source.Value, IEnumerable)?.Cast(Of Object)()
                If rows Is Nothing Then Continue For
                If sortBy IsNot Nothing Then rows = rows.OrderBy(Function(r) TypeDescriptor.GetProperties(r)(sortBy)?.GetValue(r))
                For Each row As Object In rows
                    Dim props As PropertyDescriptorCollection = TypeDescriptor.GetProperties(row)
                    Dim names As List(Of String) = If(fields, props.Cast(Of PropertyDescriptor)().Select(Function(p) p.Name).ToList())
                    If lines.Count = 0 Then lines.Add(String.Join(vbTab, names))
                    lines.Add(String.Join(vbTab, names.Select(Function(n) Convert.ToString(props(n)?.GetValue(row)))))
                Next
            Next
            _text.Text = String.Join(Environment.NewLine, lines)
        End Sub
    End Class
End Namespace
