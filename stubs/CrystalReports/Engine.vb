' Stand-in for the CrystalDecisions.CrystalReports.Engine parts of Crystal Reports that
' OrderPicking calls: ReportDocument with its parameters, print options and subreports. No .rpt
' file is read; printing writes plain text to a spool file instead of a printer.
'
' SPOOL FILE: folder = environment variable ORDERPICKING_SPOOL, or Path.GetTempPath() when it is
' unset or empty (created if missing). Name = "printer-" & S & ".txt", where S is the printer name
' with every character other than A-Z a-z 0-9 . _ - replaced by "_" ("default" when the name is
' empty or Nothing): "\\srv\Zebra 1" -> printer-__srv_Zebra_1.txt. UTF-8 (no BOM), lines end with
' Environment.NewLine, each job is appended. PrintToPrinter(n, ...) appends n jobs, each:
'   ===== PRINT JOB copy 1 of 1; collated=False; pages=all =====     (pages=S-E unless both are 0)
'   <report text>
'   ===== END PRINT JOB =====
' REPORT TEXT (also what CrystalReportViewer.Text shows), one item per line:
'   Report: DeliveryPrint.rpt                   file name given to Load
'   File: /app/Reports/DeliveryPrint.rpt        path exactly as given to Load
'   Printer: Zebra                              "(default)" when PrinterName is empty or Nothing
'   PaperSize: DefaultPaperSize                 enum names
'   PaperOrientation: Landscape
'   PageMargins: left=0; top=0; right=0; bottom=0   or "PageMargins: (report default)" if never applied
'   Parameter TotalSpend = $12.50               one per parameter in order of first use; the applied
'                                               values joined by ", " (nothing after "= " if none)
'   Table DeliveryPrintReport: 2 rows           per bound table, or "Data: none" if none is bound
'   Row: Block=A; Surname=Smith; Spend=12.50    every column of the table, in column order
'   Subreport BodyPickslip.rpt                  then its Parameter/Table/Row lines (or Data: none),
'                                               one such block per OpenSubreport name, in order
' Values: Nothing/DBNull -> empty, others via invariant-culture ToString, CR/LF -> space.
' Data is copied when SetDataSource is called (a DataView's filter and sort apply at that moment).
Option Strict On
Imports System.Collections.Generic
Imports System.Data
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports CrystalDecisions.Shared

Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Implements IDisposable

        Private m_name As String
        Private m_file As String
        Private m_disposed As Boolean
        Private ReadOnly m_data As New List(Of String)          ' report text lines for the data
        Private ReadOnly m_subreports As New List(Of ReportDocument)
        Private ReadOnly m_dataDefinition As New DataDefinition
        Private ReadOnly m_printOptions As New PrintOptions

        Public Sub Load(ByVal filename As String)
            CheckNotDisposed()
            m_file = filename
            m_name = Path.GetFileName(filename)
        End Sub

        Public Sub SetDataSource(ByVal dataView As DataView)
            CheckNotDisposed()
            m_data.Clear()
            AddTable(dataView)
        End Sub

        ''' <summary>Returns the subreport of that name, made on first use and kept by this report.</summary>
        Public Function OpenSubreport(ByVal subreportName As String) As ReportDocument
            CheckNotDisposed()
            For Each r In m_subreports
                If String.Equals(r.m_name, subreportName, StringComparison.OrdinalIgnoreCase) Then Return r
            Next
            Dim sr As New ReportDocument With {.m_name = subreportName}
            m_subreports.Add(sr)
            Return sr
        End Function

        Public ReadOnly Property DataDefinition As DataDefinition
            Get
                Return m_dataDefinition
            End Get
        End Property

        Public ReadOnly Property PrintOptions As PrintOptions
            Get
                Return m_printOptions
            End Get
        End Property

        ''' <summary>Appends nCopies print jobs to the printer's spool file (format at the top).</summary>
        Public Sub PrintToPrinter(ByVal nCopies As Integer, ByVal collated As Boolean, ByVal startPageN As Integer, ByVal endPageN As Integer)
            Dim body = RenderText()
            Dim pages = If(startPageN = 0 AndAlso endPageN = 0, "all", startPageN & "-" & endPageN)
            Dim copies = Math.Max(1, nCopies)
            Dim sb As New StringBuilder
            For i = 1 To copies
                sb.Append("===== PRINT JOB copy " & i & " of " & copies & "; collated=" & collated.ToString() & "; pages=" & pages & " =====").Append(Environment.NewLine)
                sb.Append(body).Append(Environment.NewLine)
                sb.Append("===== END PRINT JOB =====").Append(Environment.NewLine)
            Next
            Dim folder = Environment.GetEnvironmentVariable("ORDERPICKING_SPOOL")
            If String.IsNullOrEmpty(folder) Then folder = Path.GetTempPath()
            Directory.CreateDirectory(folder)
            File.AppendAllText(Path.Combine(folder, SpoolFileName(m_printOptions.PrinterName)), sb.ToString(), New UTF8Encoding(False))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If m_disposed Then Return
            m_disposed = True
            For Each r In m_subreports
                r.Dispose()
            Next
        End Sub

        Friend Shared Function SpoolFileName(ByVal printerName As String) As String
            If String.IsNullOrEmpty(printerName) Then Return "printer-default.txt"
            Dim sb As New StringBuilder
            For Each c In printerName
                sb.Append(If((c >= "A"c AndAlso c <= "Z"c) OrElse (c >= "a"c AndAlso c <= "z"c) OrElse (c >= "0"c AndAlso c <= "9"c) OrElse c = "."c OrElse c = "_"c OrElse c = "-"c, c, "_"c))
            Next
            Return "printer-" & sb.ToString() & ".txt"
        End Function

        ''' <summary>The report text without a trailing newline (format at the top).</summary>
        Friend Function RenderText() As String
            CheckNotDisposed()
            If m_file Is Nothing Then Throw New InvalidOperationException("No report has been loaded.")
            Dim lines As New List(Of String) From {
                "Report: " & m_name,
                "File: " & m_file,
                "Printer: " & If(String.IsNullOrEmpty(m_printOptions.PrinterName), "(default)", OneLine(m_printOptions.PrinterName)),
                "PaperSize: " & m_printOptions.PaperSize.ToString(),
                "PaperOrientation: " & m_printOptions.PaperOrientation.ToString()}
            If m_printOptions.MarginsApplied Then
                Dim m = m_printOptions.PageMargins
                lines.Add("PageMargins: left=" & m.leftMargin & "; top=" & m.topMargin & "; right=" & m.rightMargin & "; bottom=" & m.bottomMargin)
            Else
                lines.Add("PageMargins: (report default)")
            End If
            AddBody(lines)
            For Each r In m_subreports
                lines.Add("Subreport " & r.m_name)
                r.AddBody(lines)
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function

        Private Sub AddBody(ByVal lines As List(Of String))
            For Each p In m_dataDefinition.ParameterFields.Fields
                Dim values As New List(Of String)
                For Each v In p.CurrentValues
                    values.Add(Format(v.Value))
                Next
                lines.Add("Parameter " & p.Name & " = " & String.Join(", ", values))
            Next
            If m_data.Count = 0 Then lines.Add("Data: none") Else lines.AddRange(m_data)
        End Sub

        Private Sub AddTable(ByVal view As DataView)
            m_data.Add("Table " & view.Table.TableName & ": " & view.Count & " rows")
            For Each rv As DataRowView In view
                Dim cells As New List(Of String)
                For Each col As DataColumn In view.Table.Columns
                    cells.Add(col.ColumnName & "=" & Format(rv(col.Ordinal)))
                Next
                m_data.Add("Row: " & String.Join("; ", cells))
            Next
        End Sub

        Private Shared Function Format(ByVal value As Object) As String
            If value Is Nothing OrElse TypeOf value Is DBNull Then Return ""
            Dim f = TryCast(value, IFormattable)
            Return OneLine(If(f IsNot Nothing, f.ToString(Nothing, CultureInfo.InvariantCulture), value.ToString()))
        End Function

        Private Shared Function OneLine(ByVal s As String) As String
            Return s.Replace(vbCrLf, " ").Replace(vbCr, " ").Replace(vbLf, " ")
        End Function

        Private Sub CheckNotDisposed()
            If m_disposed Then Throw New ObjectDisposedException("ReportDocument", "The report " & m_name & " has been disposed.")
        End Sub
    End Class

    Public Class DataDefinition
        Private ReadOnly m_fields As New ParameterFieldDefinitions

        Public ReadOnly Property ParameterFields As ParameterFieldDefinitions
            Get
                Return m_fields
            End Get
        End Property
    End Class

    ''' <summary>The report's parameters by name; a name not seen before is added at the end.</summary>
    Public Class ParameterFieldDefinitions
        Friend ReadOnly Fields As New List(Of ParameterFieldDefinition)

        Default Public ReadOnly Property Item(ByVal fieldName As String) As ParameterFieldDefinition
            Get
                For Each f In Fields
                    If String.Equals(f.Name, fieldName, StringComparison.OrdinalIgnoreCase) Then Return f
                Next
                Dim nf As New ParameterFieldDefinition(fieldName)
                Fields.Add(nf)
                Return nf
            End Get
        End Property
    End Class

    ''' <summary>
    ''' One parameter. CurrentValues hands out a copy and ApplyCurrentValues stores a copy, so the
    ''' callers may reuse one ParameterDiscreteValue for every parameter.
    ''' </summary>
    Public Class ParameterFieldDefinition
        Friend ReadOnly Name As String
        Private ReadOnly m_values As New ParameterValues

        Friend Sub New(ByVal name As String)
            Me.Name = name
        End Sub

        Public ReadOnly Property CurrentValues As ParameterValues
            Get
                Return CopyOf(m_values)
            End Get
        End Property

        Public Sub ApplyCurrentValues(ByVal currentValues As ParameterValues)
            Dim copy = CopyOf(currentValues)
            m_values.Clear()
            For Each v In copy
                m_values.Add(v)
            Next
        End Sub

        Private Shared Function CopyOf(ByVal values As ParameterValues) As ParameterValues
            Dim result As New ParameterValues
            For Each v In values
                result.Add(New ParameterDiscreteValue With {.Value = v.Value})
            Next
            Return result
        End Function
    End Class

    Public Class PrintOptions
        Private m_margins As PageMargins
        Friend MarginsApplied As Boolean

        Public Property PrinterName As String
        Public Property PaperSize As PaperSize
        Public Property PaperOrientation As PaperOrientation

        ''' <summary>A copy of the margins; they change only through ApplyPageMargins.</summary>
        Public ReadOnly Property PageMargins As PageMargins
            Get
                Return m_margins
            End Get
        End Property

        Public Sub ApplyPageMargins(ByVal margins As PageMargins)
            m_margins = margins
            MarginsApplied = True
        End Sub
    End Class

End Namespace
