' Stand-in for Microsoft's ReportViewer (Microsoft.Reporting.WinForms), which can't be had here:
' the small types LORDEREL hands to LocalReport (ReportDataSource, ReportParameter), the Warning
' array Render fills, and the exception LocalReport throws when it refuses a report.

Imports System.Collections.ObjectModel
Imports System.Collections.Specialized

Namespace Microsoft.Reporting.WinForms

    ''' <summary>Data for one of the report's data sets, matched by Name (case-sensitive, as the
    ''' .rdlc spells the DataSet). Value is a DataTable (or a DataView).</summary>
    Public NotInheritable Class ReportDataSource
        Public Property Name As String
        Public Property Value As Object

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Sub New(name As String, dataSourceValue As DataTable)
            Me.Name = name
            Value = dataSourceValue
        End Sub
    End Class

    Public NotInheritable Class ReportDataSourceCollection
        Inherits Collection(Of ReportDataSource)

        ''' <summary>The data source of that name, or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As ReportDataSource
            Get
                For Each ds In Me
                    If ds IsNot Nothing AndAlso String.Equals(ds.Name, name, StringComparison.Ordinal) Then Return ds
                Next
                Return Nothing
            End Get
        End Property
    End Class

    ''' <summary>A value for one of the report's ReportParameters.</summary>
    Public NotInheritable Class ReportParameter
        Public Property Name As String
        Public ReadOnly Property Values As New StringCollection()
        Public Property Visible As Boolean = True

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub

        Public Sub New(name As String, value As String)
            Me.Name = name
            Values.Add(value)
        End Sub

        Public Sub New(name As String, values As String())
            Me.Name = name
            If values IsNot Nothing Then Me.Values.AddRange(values)
        End Sub

        Public Sub New(name As String, value As String, visible As Boolean)
            Me.New(name, value)
            Me.Visible = visible
        End Sub
    End Class

    Public Enum Severity
        Warning = 0
        [Error] = 1
    End Enum

    ''' <summary>Something Render noticed but did not refuse (here: a field the data lacks).</summary>
    Public NotInheritable Class Warning
        Public ReadOnly Property Code As String
        Public ReadOnly Property Message As String
        Public ReadOnly Property ObjectName As String
        Public ReadOnly Property ObjectType As String
        Public ReadOnly Property Severity As Severity

        Friend Sub New(code As String, message As String, objectName As String, objectType As String)
            Me.Code = code
            Me.Message = message
            Me.ObjectName = objectName
            Me.ObjectType = objectType
            Me.Severity = Severity.Warning
        End Sub

        Public Overrides Function ToString() As String
            Return Message
        End Function
    End Class

    Public Class ReportViewerException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

    ''' <summary>Thrown when LocalReport refuses to process the report.</summary>
    Public NotInheritable Class LocalProcessingException
        Inherits ReportViewerException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

        Public Sub New(message As String, innerException As Exception)
            MyBase.New(message, innerException)
        End Sub
    End Class

End Namespace
