' Shows and prints a delivery report for a block and a date range from a Crystal Reports file. A
' constructor stores the report file name, data set, printer and header values, then calls
' LoadReport. LoadReport loads the file from the Reports folder under the application path, binds
' the first table's default view and fills the BlockName, FromDate, ToDate and TotalSpend
' parameters. The Load event hands the document to the crvReport viewer, and PrintReport sends it
' to the stored printer.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmDeliveryPrintReportViewer

#Region " Private Members "
    ''' <summary>
    ''' Built by LoadReport in the constructor and then used by the viewer, the Printer property and
    ''' PrintReport.
    ''' </summary>
    Private m_rdReport As ReportDocument
    Private m_dsSource As DataSet
    Private m_strPrinter As String
    Private m_strReportFile As String
    Private m_strBlockName As String
    Private m_strFromDate As String
    Private m_strToDate As String
    Private m_strTotalSpend As String
#End Region

#Region " Public Constructors "

    ''' <summary>
    ''' Header fields and the printer stay Nothing, so with a data set the parameters get Nothing
    ''' values and TotalSpend shows just "$".
    ''' </summary>
    Public Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet)
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        'Add any initialization after the InitializeComponent() call.
        Call LoadReport()
    End Sub

    ''' <summary>
    ''' Arguments arrive as from date, to date, then block name; all are stored before LoadReport
    ''' reads them.
    ''' </summary>
    Public Sub New _
        (ByVal strReportFile As String, _
        ByVal dsDataSource As DataSet, _
        ByVal strPrinter As String, _
        ByVal strFromDate As String, _
        ByVal strToDate As String, _
        ByVal strBlockName As String, _
        ByVal strTotalSpend As String)

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        m_strPrinter = strPrinter
        m_strBlockName = strBlockName
        m_strFromDate = strFromDate
        m_strToDate = strToDate
        m_strTotalSpend = strTotalSpend

        Call LoadReport()
    End Sub

#End Region

#Region " Public Properties "

    ''' <summary>
    ''' The setter also pushes the name to a loaded document but leaves its margins and paper size
    ''' unchanged.
    ''' </summary>
    Public Property Printer() As String
        Get
            Return m_strPrinter
        End Get
        Set(ByVal strPrinter As String)
            m_strPrinter = strPrinter
            If m_rdReport IsNot Nothing Then
                m_rdReport.PrintOptions.PrinterName = strPrinter
            End If
        End Set
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' Uses the stored printer name set by the longer constructor or the Printer property, then
    ''' prints one uncollated copy of all pages.
    ''' </summary>
    Public Sub PrintReport()
        m_rdReport.PrintOptions.PrinterName = m_strPrinter
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub

#End Region

#Region " Private Methods "

    Private Sub LoadReport()

        m_rdReport = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        m_rdReport.Load(System.IO.Path.Combine(System.IO.Path.Combine(GetAppPath, "Reports"), m_strReportFile))

        ' Without a data set the report is loaded but no data source or parameters are set.
        If m_dsSource IsNot Nothing Then

            m_rdReport.SetDataSource(m_dsSource.Tables(0).DefaultView)

            'Save the header arguments in parameter value
            Dim paramField As ParameterFieldDefinition
            Dim paramFields As ParameterFieldDefinitions
            ' One value object is reused: each block clears a parameter's values, adds it with the
            ' new Value and applies it, leaving exactly one value per parameter.
            Dim paramFieldValue As New ParameterDiscreteValue
            Dim paramFieldValues As New ParameterValues

            'Assign the report header
            paramFields = m_rdReport.DataDefinition.ParameterFields

            paramField = paramFields.Item("BlockName")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strBlockName
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("FromDate")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strFromDate
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("ToDate")
            paramFieldValues = paramField.CurrentValues
            paramFieldValue.Value = m_strToDate
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

            paramFields = m_rdReport.DataDefinition.ParameterFields
            paramField = paramFields.Item("TotalSpend")
            paramFieldValues = paramField.CurrentValues
            ' The dollar sign is added here, so "40.00" is shown as "$40.00".
            paramFieldValue.Value = "$" & m_strTotalSpend
            paramFieldValues.Clear()
            paramFieldValues.Add(paramFieldValue)
            paramField.ApplyCurrentValues(paramFieldValues)

        End If

    End Sub

#End Region

#Region " Form Events "

    Private Sub frmDeliveryPrintReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Shows the document built in the constructor with the tool panel hidden, and reports
            ' any failure in a message box.
            Me.crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
            Me.crvReport.ReportSource = Me.m_rdReport
            Me.crvReport.Refresh()
            WindowState = FormWindowState.Maximized

        Catch x As System.Exception
            MessageBox.Show(x.Message)
        End Try

    End Sub

#End Region

End Class
