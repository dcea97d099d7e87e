' Stand-in for Microsoft's ReportViewer (Microsoft.Reporting.WinForms), which can't be had here:
' LocalReport, a report processed on this machine from an .rdlc file and the data the program
' hands it.
'
' It reads from the .rdlc (RDL XML) at ReportPath only what it needs to check and list the data:
' the report's Description (its title; the file name when there is none), its DataSets with their
' Fields (Name and DataField) and its ReportParameters (Name, Nullable, DefaultValue). The layout
' (Tablix, text boxes, expressions) is not interpreted.
'
' Like the real one it refuses (throws LocalProcessingException) when:
'   - the .rdlc can't be read;
'   - SetParameters names a parameter the report does not declare;
'   - one of the report's DataSets has no ReportDataSource of the same name
'     ("A data source instance has not been supplied for the data source 'X'.");
'   - a declared parameter has no value, no DefaultValue and is not Nullable
'     ("The 'X' parameter is missing a value").
'
' Render is NOT a PDF/Excel/Word renderer: whatever format is asked for, it returns the report as
' plain UTF-8 text (title, one "Name: value" line per parameter, then for each data set its name, a
' header line of its fields and one line per row, columns separated by " | "). The mime type it
' hands back is text/plain and the extension "txt".

Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Linq
Imports System.Text
Imports System.Xml

Namespace Microsoft.Reporting.WinForms

    Public NotInheritable Class LocalReport

        Private Shared ReadOnly Formats As String() = {"PDF", "EXCEL", "EXCELOPENXML", "WORD", "WORDOPENXML", "IMAGE"}

        Private ReadOnly _dataSources As New ReportDataSourceCollection()
        Private ReadOnly _values As New Dictionary(Of String, String())(StringComparer.Ordinal)
        Private _reportPath As String

        Public Sub New()
        End Sub

        ''' <summary>The .rdlc file, relative to the current directory or absolute; '\' and '/'
        ''' both separate folders. Setting it forgets the parameter values set so far.</summary>
        Public Property ReportPath As String
            Get
                Return _reportPath
            End Get
            Set(value As String)
                _reportPath = value
                _values.Clear()
            End Set
        End Property

        Public ReadOnly Property DataSources As ReportDataSourceCollection
            Get
                Return _dataSources
            End Get
        End Property

        Public Sub SetParameters(parameter As ReportParameter)
            SetParameters(New ReportParameter() {parameter})
        End Sub

        Public Sub SetParameters(parameters As IEnumerable(Of ReportParameter))
            If parameters Is Nothing Then Throw New ArgumentNullException(NameOf(parameters))
            Dim def = ReportDefinition.Load(_reportPath)
            For Each p In parameters
                If p Is Nothing Then Throw New ArgumentNullException(NameOf(parameters))
                If Not def.Parameters.Any(Function(d) d.Name = p.Name) Then
                    Throw New LocalProcessingException("An attempt was made to set a report parameter '" & p.Name & "' that is not defined in this report.")
                End If
                _values(p.Name) = p.Values.Cast(Of String)().ToArray()
            Next
        End Sub

        ''' <summary>The report as plain UTF-8 text, whatever the format (see the top of this file).</summary>
        Public Function Render(format As String) As Byte()
            Dim mimeType As String = Nothing, encoding As String = Nothing, extension As String = Nothing
            Dim streams As String() = Nothing
            Dim warnings As Warning() = Nothing
            Return Render(format, Nothing, mimeType, encoding, extension, streams, warnings)
        End Function

        ''' <summary>The report as plain UTF-8 text, whatever the format; deviceInfo is ignored.
        ''' Warnings list the fields a data set declares but its data lacks (shown blank).</summary>
        Public Function Render(format As String, deviceInfo As String, ByRef mimeType As String, ByRef encoding As String,
                               ByRef fileNameExtension As String, ByRef streams As String(), ByRef warnings As Warning()) As Byte()
            If format Is Nothing OrElse Not Formats.Contains(format.ToUpperInvariant()) Then
                Throw New ArgumentOutOfRangeException(NameOf(format), format, "Rendering format not supported. Supported: " & String.Join(", ", Formats))
            End If
            Dim found As New List(Of Warning)()
            Dim text = RenderText(found)
            mimeType = "text/plain"
            encoding = "utf-8"
            fileNameExtension = "txt"
            streams = New String() {}
            warnings = found.ToArray()
            Return New UTF8Encoding(False).GetBytes(text)
        End Function

        ''' <summary>Checks the report against its data and parameters and lists it as text
        ''' (CRLF line ends). Used by Render and by ReportViewer.RefreshReport.</summary>
        Friend Function RenderText(warnings As List(Of Warning)) As String
            Dim def = ReportDefinition.Load(_reportPath)
            Dim out As New StringBuilder()
            out.Append(def.Title).Append(vbCrLf)

            For Each p In def.Parameters
                Dim values As String() = Nothing
                If Not _values.TryGetValue(p.Name, values) Then values = p.DefaultValues
                Dim missing = values Is Nothing OrElse values.Length = 0 OrElse values.Any(Function(v) v Is Nothing)
                If missing AndAlso Not p.Nullable Then Throw New LocalProcessingException("The '" & p.Name & "' parameter is missing a value")
                If values Is Nothing OrElse values.Length = 0 Then values = New String() {""}
                out.Append(p.Name).Append(": ").Append(String.Join(", ", values)).Append(vbCrLf)
            Next

            For Each ds In def.DataSets
                Dim source = _dataSources(ds.Name)
                If source Is Nothing Then
                    Throw New LocalProcessingException("A data source instance has not been supplied for the data source '" & ds.Name & "'.")
                End If
                Dim table = ToTable(source)
                Dim columns = ds.Fields.Select(Function(f) If(table.Columns.Contains(f.DataField), table.Columns(f.DataField), Nothing)).ToArray()
                For i = 0 To columns.Length - 1
                    If columns(i) Is Nothing AndAlso warnings IsNot Nothing Then
                        warnings.Add(New Warning("rsMissingFieldInDataSet",
                            "The data set '" & ds.Name & "' declares the field '" & ds.Fields(i).Name & "' (" & ds.Fields(i).DataField & "), which its data source does not have; it is left blank.",
                            ds.Name, "DataSet"))
                    End If
                Next

                Dim lines As New List(Of String())()
                lines.Add(ds.Fields.Select(Function(f) f.Name).ToArray())
                For Each row As DataRow In table.Rows
                    If row.RowState = DataRowState.Deleted Then Continue For
                    lines.Add(columns.Select(Function(c) If(c Is Nothing, "", FormatValue(row(c)))).ToArray())
                Next
                Dim widths = Enumerable.Range(0, ds.Fields.Count).Select(Function(i) lines.Max(Function(l) l(i).Length)).ToArray()

                out.Append(vbCrLf).Append("[").Append(ds.Name).Append("] ").Append(lines.Count - 1).Append(" row(s)").Append(vbCrLf)
                For Each l In lines
                    out.Append(String.Join(" | ", l.Select(Function(v, i) v.PadRight(widths(i)))).TrimEnd()).Append(vbCrLf)
                Next
            Next
            Return out.ToString()
        End Function

        Private Shared Function ToTable(source As ReportDataSource) As DataTable
            If TypeOf source.Value Is DataTable Then Return DirectCast(source.Value, DataTable)
            If TypeOf source.Value Is DataView Then Return DirectCast(source.Value, DataView).ToTable()
            Dim what = If(source.Value Is Nothing, "Nothing", source.Value.GetType().FullName)
            Throw New LocalProcessingException("The data source '" & source.Name & "' holds " & what & "; this stand-in reads only a DataTable or a DataView.")
        End Function

        Private Shared Function FormatValue(value As Object) As String
            If value Is Nothing OrElse value Is DBNull.Value Then Return ""
            If TypeOf value Is DateTime Then
                Dim d = DirectCast(value, DateTime)
                Return If(d.TimeOfDay = TimeSpan.Zero, d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), d.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            End If
            If TypeOf value Is Byte() Then Return "<" & DirectCast(value, Byte()).Length & " bytes>"
            Dim formattable = TryCast(value, IFormattable)
            Dim s = If(formattable IsNot Nothing, formattable.ToString(Nothing, CultureInfo.InvariantCulture), value.ToString())
            Return s.Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

    End Class

    ''' <summary>What LocalReport reads from an .rdlc file.</summary>
    Friend NotInheritable Class ReportDefinition

        Friend NotInheritable Class FieldDef
            Friend Name As String
            Friend DataField As String
        End Class

        Friend NotInheritable Class DataSetDef
            Friend Name As String
            Friend ReadOnly Fields As New List(Of FieldDef)()
        End Class

        Friend NotInheritable Class ParameterDef
            Friend Name As String
            Friend Nullable As Boolean
            Friend DefaultValues As String()
        End Class

        Friend Title As String
        Friend ReadOnly DataSets As New List(Of DataSetDef)()
        Friend ReadOnly Parameters As New List(Of ParameterDef)()

        Friend Shared Function Load(reportPath As String) As ReportDefinition
            If String.IsNullOrEmpty(reportPath) Then
                Throw New LocalProcessingException("The report definition for report '' has not been specified (ReportPath is empty).")
            End If
            Dim filePath = reportPath.Replace("\"c, Path.DirectorySeparatorChar).Replace("/"c, Path.DirectorySeparatorChar)
            Dim doc As New XmlDocument()
            Try
                doc.Load(filePath)
            Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is XmlException OrElse TypeOf ex Is UnauthorizedAccessException
                Throw New LocalProcessingException("An error occurred during local report processing. The report definition '" & reportPath & "' could not be read: " & ex.Message, ex)
            End Try
            Dim root = doc.DocumentElement
            If root Is Nothing OrElse root.LocalName <> "Report" Then
                Throw New LocalProcessingException("The report definition '" & reportPath & "' is not valid: its root element is not <Report>.")
            End If

            Dim def As New ReportDefinition()
            Dim description = Child(root, "Description")
            def.Title = If(description IsNot Nothing AndAlso description.InnerText.Trim() <> "", description.InnerText.Trim(), Path.GetFileNameWithoutExtension(filePath))

            For Each ds In Children(Child(root, "DataSets"), "DataSet")
                Dim d As New DataSetDef() With {.Name = ds.GetAttribute("Name")}
                For Each f In Children(Child(ds, "Fields"), "Field")
                    Dim dataField = Child(f, "DataField")
                    d.Fields.Add(New FieldDef() With {.Name = f.GetAttribute("Name"), .DataField = If(dataField Is Nothing, f.GetAttribute("Name"), dataField.InnerText.Trim())})
                Next
                def.DataSets.Add(d)
            Next

            For Each p In Children(Child(root, "ReportParameters"), "ReportParameter")
                Dim nullableEl = Child(p, "Nullable")
                Dim defaults = Child(p, "DefaultValue")
                def.Parameters.Add(New ParameterDef() With {
                    .Name = p.GetAttribute("Name"),
                    .Nullable = nullableEl IsNot Nothing AndAlso nullableEl.InnerText.Trim().ToLowerInvariant() = "true",
                    .DefaultValues = If(defaults Is Nothing, Nothing, Children(Child(defaults, "Values"), "Value").Select(Function(v) v.InnerText).ToArray())
                })
            Next
            Return def
        End Function

        Private Shared Function Child(parent As XmlElement, name As String) As XmlElement
            Return Children(parent, name).FirstOrDefault()
        End Function

        Private Shared Function Children(parent As XmlElement, name As String) As IEnumerable(Of XmlElement)
            If parent Is Nothing Then Return Enumerable.Empty(Of XmlElement)()
            Return parent.ChildNodes.OfType(Of XmlElement)().Where(Function(e) e.LocalName = name).ToList()
        End Function

    End Class

End Namespace
