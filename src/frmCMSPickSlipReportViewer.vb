' Shows and prints a pick slip from a Crystal Reports file. A constructor stores the report file
' name, the data set and the slip header values, then calls LoadReport straight away. LoadReport
' loads the file from the Reports folder under the application path, binds the first table's
' default view and writes each header value into a named report parameter. The Load event hands
' the loaded document to the crvReport viewer and maximises the form, the print button sends one
' copy to the printer, and closing the form disposes the document. Because LoadReport runs only
' inside the constructor, every header field must be set before it runs.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmCMSPickSlipReportViewer

#Region " Private Members "
    ''' <summary>
    ''' Report document created by LoadReport and shared by the viewer, PrintReport and the Printer
    ''' property; it is disposed when the form closes.
    ''' </summary>
    Private m_rdReport As ReportDocument
    ''' <summary>
    ''' Only its first table is bound; when Nothing, LoadReport loads the report but sets neither a
    ''' data source nor any parameter.
    ''' </summary>
    Private m_dsSource As DataSet
    Private m_strPrinter As String
    Private m_strReportFile As String
    Private m_strInmateNumber As String
    Private m_strInmateName As String
    Private m_strBlockName As String
    ''' <summary>
    ''' Comma-separated receipt numbers, which LoadReport splits across the ReceiptNos and
    ''' ReceiptsNosLine2 parameters.
    ''' </summary>
    Private m_strReceiptNos As String
    Private m_strTotalSpend As String
    Private m_strSlipNo As String
    Private m_strReceiptDate As String
#End Region

#Region " Public Constructors "

    ''' <summary>
    ''' Leaves every header field Nothing, so with a data set the parameters get Nothing values,
    ''' both receipt lines come out empty, Total shows just "$" and SlipBarcode becomes "**".
    ''' </summary>
    Public Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        ' Add any initialization after the InitializeComponent() call.
        Call LoadReport()
    End Sub

    ''' <summary>
    ''' All fields are assigned before LoadReport because it reads them once to fill the report
    ''' parameters; changing them later has no effect on the report.
    ''' </summary>
    Public Sub New _
        (ByVal strReportFile As String, _
        ByVal dsDataSource As DataSet, _
        ByVal strPrinter As String, _
        ByVal strInmateNumber As String, _
        ByVal strInmateName As String, _
        ByVal strBlockName As String, _
        ByVal strReceiptNos As String, _
        ByVal strTotalSpend As String, _
        ByVal strSlipNo As String, _
        ByVal strReceiptDate As String)

        InitializeComponent()

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        m_strPrinter = strPrinter
        m_strInmateNumber = strInmateNumber
        m_strInmateName = strInmateName
        m_strBlockName = strBlockName
        m_strReceiptNos = strReceiptNos
        m_strTotalSpend = strTotalSpend
        m_strSlipNo = strSlipNo
        m_strReceiptDate = strReceiptDate

        Call LoadReport()
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The getter returns only the stored name, and the setter also applies that printer, zero
    ''' margins and the default paper size to an already loaded document.
    ''' </summary>
    Public Property Printer() As String
        Get
            Return m_strPrinter
        End Get
        Set(ByVal strPrinter As String)
            m_strPrinter = strPrinter
            If m_rdReport IsNot Nothing Then
                m_rdReport.PrintOptions.PrinterName = strPrinter
                m_rdReport.PrintOptions.ApplyPageMargins(New PageMargins(0, 0, 0, 0))
                m_rdReport.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
            End If
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Always prints to g_AppSettings.PickslipPrinter, replacing any name set through Printer, then
    ''' prints one uncollated copy with start and end page 0, which Crystal treats as all pages.
    ''' </summary>
    Public Sub PrintReport()
        m_rdReport.PrintOptions.PrinterName = g_AppSettings.PickslipPrinter
        m_rdReport.PrintOptions.ApplyPageMargins(New PageMargins(0, 0, 0, 0))
        m_rdReport.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub

#End Region

#Region " Private Methods "

    Private Sub LoadReport()
        Dim paramFields As ParameterFieldDefinitions

        m_rdReport = New ReportDocument
        ' Resolves the report as the Reports folder under GetAppPath joined with the given file
        ' name.
        m_rdReport.Load(System.IO.Path.Combine(System.IO.Path.Combine(GetAppPath, "Reports"), m_strReportFile))

        If m_dsSource IsNot Nothing Then

            m_rdReport.SetDataSource(m_dsSource.Tables(0).DefaultView)

            'Save the header arguments in parameter value
            Dim paramField As ParameterFieldDefinition
            ' One discrete value object is reused for every parameter: each block sets its Value,
            ' clears that parameter's current values, adds it and applies them, so each parameter
            ' ends with exactly one value.
            Dim paramFieldValue As New ParameterDiscreteValue
            Dim paramFieldValues As New ParameterValues

            'Assign the report header
            paramFields = m_rdReport.DataDefinition.ParameterFields

            paramField = paramFields.Item("InmateNumber")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strInmateNumber
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("InmateName")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strInmateName
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("BlockName")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strBlockName
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            'Receipt Numbers
            Dim arrReceiptNos As String() = If(m_strReceiptNos, "").Split(","c)
            Dim strReceiptNosLine1 As String = ""
            Dim strReceiptNosLine2 As String = ""

            If arrReceiptNos.Count > 0 Then
                strReceiptNosLine1 = arrReceiptNos(0).Trim
            End If

            If arrReceiptNos.Count > 1 Then
                For idx As Integer = 1 To arrReceiptNos.Count - 1
                    If idx = arrReceiptNos.Count - 1 Then
                        strReceiptNosLine2 &= arrReceiptNos(idx).Trim
                    Else
                        strReceiptNosLine2 &= arrReceiptNos(idx).Trim & ", "
                    End If
                Next
            End If

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("ReceiptNos")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = strReceiptNosLine1
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            ' The parameter name here is ReceiptsNosLine2 and must match the report file exactly,
            ' or the lookup fails.
            paramField = paramFields.Item("ReceiptsNosLine2")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = strReceiptNosLine2
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("Total")
            paramFieldValues = paramField.CurrentValues
            ' The dollar sign is prefixed here, so a total of "12.50" is shown as "$12.50".
            paramFieldValue.Value = "$" & m_strTotalSpend
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("SlipNo")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strSlipNo
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("ReceiptDate")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strReceiptDate
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("SlipBarcode")
            paramFieldValues = paramField.CurrentValues
            ' The slip number is wrapped in asterisks for the barcode parameter, so "5678" becomes
            ' "*5678*", while SlipNo keeps the plain number.
            paramFieldValue.Value = "*" & m_strSlipNo & "*"
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

        End If
    End Sub

#End Region

#Region " Form Events "

    Private Sub frmCMSPickSlipReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' The viewer shows the document built in the constructor, with the tool panel hidden;
            ' any error here appears in a message box instead of propagating.
            Me.crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            Me.crvReport.ReportSource = Me.m_rdReport
            Me.crvReport.Refresh()
            WindowState = FormWindowState.Maximized

        Catch x As System.Exception
            MessageBox.Show(x.Message)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases the report document; nothing may use it once the form has closed.
    ''' </summary>
    Private Sub frmCMSPickSlipReportViewer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If m_rdReport IsNot Nothing Then
            m_rdReport.Dispose()
        End If
    End Sub

    Private Sub btnPrintReceipt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintReceipt.Click
        ' Printing goes through PrintReport, so the pick slip printer setting decides where the
        ' slip is printed.
        Call PrintReport()
    End Sub

#End Region

End Class
