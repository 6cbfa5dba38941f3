' Shows a Crystal Reports file from the application's Reports folder in a maximised viewer and can
' send it to a printer. Either constructor stores its arguments and then calls LoadReport.
' LoadReport builds the ReportDocument, binds the data and fills the FromDate and ToDate
' parameters, so the document exists before the Load event hands it to the viewer. The Printer
' property and PrintReport then work on that same document.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Public Class frmRefundReportViewer

    Private m_rdReport As ReportDocument
    Private m_dsSource As DataSet
    Private m_strPrinter As String
    Private m_strReportFile As String
    Private m_strScreenNo As String
    Private m_strBag As String
    Private m_strBlockName As String
    Private m_strFromDate As String
    Private m_strToDate As String

    ''' <summary>
    ''' The date fields stay Nothing with this constructor, so when a DataSet is given, the FromDate
    ''' and ToDate parameters receive Nothing.
    ''' </summary>
    Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.


        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        LoadReport()

    End Sub

    Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet, ByVal strPrinter As String, ByVal strFromDate As String, ByVal strToDate As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        m_strPrinter = strPrinter
        m_strFromDate = strFromDate
        m_strToDate = strToDate
        LoadReport()

    End Sub

    ''' <summary>
    ''' Setting this after construction updates the loaded document at once, so a later PrintReport
    ''' uses the new printer.
    ''' </summary>
    Property Printer() As String
        Get
            Return m_strPrinter
        End Get
        Set(ByVal value As String)
            m_strPrinter = value
            If Not m_rdReport Is Nothing Then
                m_rdReport.PrintOptions.PrinterName = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Prints one uncollated copy; a page range of 0 to 0 tells Crystal to print every page.
    ''' </summary>
    Public Sub PrintReport()
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub

    Private Sub LoadReport()

        m_rdReport = New ReportDocument
        ' The report file name is resolved under a Reports subfolder of the path from GetAppPath,
        ' so m_strReportFile is a name relative to that folder.
        m_rdReport.Load(System.IO.Path.Combine(System.IO.Path.Combine(GetAppPath, "Reports"), m_strReportFile))

        If Not m_dsSource Is Nothing Then
            ' Only the first table is bound, through its DefaultView, so any sort or row filter on
            ' that view carries into the report; the DataSet needs at least one table.
            m_rdReport.SetDataSource(m_dsSource.Tables(0).DefaultView)

            Dim objParameterDiscreteValue As ParameterDiscreteValue = New ParameterDiscreteValue
            Dim objParameterValues As ParameterValues = New ParameterValues
            Dim objParameterFieldDefinitions As ParameterFieldDefinitions
            Dim objParameterFieldDefinition As ParameterFieldDefinition


            'FromDate
            objParameterFieldDefinitions = m_rdReport.DataDefinition.ParameterFields
            ' Each name must match a parameter defined in the report file. The current values are
            ' cleared before the shared discrete value is added, so exactly one value is applied
            ' per parameter.
            objParameterFieldDefinition = objParameterFieldDefinitions("FromDate")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strFromDate
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            'ToDate
            objParameterFieldDefinitions = m_rdReport.DataDefinition.ParameterFields
            objParameterFieldDefinition = objParameterFieldDefinitions("ToDate")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strToDate
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)
        End If

        ' A null printer name or the "(Default)" entry leaves the printer setting of the loaded
        ' document as it is.
        If Not m_strPrinter Is Nothing AndAlso m_strPrinter <> "(Default)" Then
            m_rdReport.PrintOptions.PrinterName = m_strPrinter
        End If

    End Sub

    Private Sub frmRefundReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Hides the viewer's side tool panel; any failure while binding is shown to the user
            ' instead of stopping the form.
            crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            crvReport.ReportSource = m_rdReport
            crvReport.Refresh()
            Me.WindowState = FormWindowState.Maximized
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
