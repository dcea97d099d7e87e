' Stand-in for Microsoft's ReportViewer (Microsoft.Reporting.WinForms), which can't be had here:
' the viewer control. It has only what LORDEREL's report forms use: LocalReport, ServerReport
' (BearerToken, set by the designers), SetDisplayMode and RefreshReport.
'
' RefreshReport shows the report as plain text (the same text LocalReport.Render returns: title,
' parameters, then each data set's fields and rows) in a read-only TextBox that fills the control.
' Like the real viewer, a processing error (missing data source, parameter without a value,
' unreadable .rdlc) is not thrown to the caller: its message is shown in the control instead.

Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.Reporting.WinForms

    ''' <summary>How the viewer lays the report out. Only stored here: the text looks the same.</summary>
    Public Enum DisplayMode
        Normal = 0
        PrintLayout = 1
    End Enum

    ''' <summary>A report on a report server. Nothing here talks to a server; the designers only
    ''' set BearerToken to Nothing.</summary>
    Public NotInheritable Class ServerReport
        Public Property BearerToken As String
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Private ReadOnly _localReport As New LocalReport()
        Private ReadOnly _serverReport As New ServerReport()
        Private ReadOnly _text As TextBox
        Private _displayMode As DisplayMode = DisplayMode.Normal

        Public Sub New()
            _text = New TextBox() With {
                .Name = "ReportText",
                .Dock = DockStyle.Fill,
                .Multiline = True,
                .ReadOnly = True,
                .WordWrap = False,
                .ScrollBars = ScrollBars.Both,
                .BackColor = Color.White,
                .Font = New Font(FontFamily.GenericMonospace, 9.0F)
            }
            Controls.Add(_text)
        End Sub

        Public ReadOnly Property LocalReport As LocalReport
            Get
                Return _localReport
            End Get
        End Property

        Public ReadOnly Property ServerReport As ServerReport
            Get
                Return _serverReport
            End Get
        End Property

        Public ReadOnly Property DisplayMode As DisplayMode
            Get
                Return _displayMode
            End Get
        End Property

        Public Sub SetDisplayMode(mode As DisplayMode)
            _displayMode = mode
        End Sub

        ''' <summary>Processes LocalReport and shows it; an error's message is shown instead.</summary>
        Public Sub RefreshReport()
            If String.IsNullOrEmpty(_localReport.ReportPath) Then
                _text.Text = ""
                Return
            End If
            Try
                _text.Text = _localReport.RenderText(Nothing)
            Catch ex As Exception
                _text.Text = "Report processing error:" & vbCrLf & ex.Message
            End Try
            _text.SelectionStart = 0
            _text.SelectionLength = 0
        End Sub

    End Class

End Namespace
