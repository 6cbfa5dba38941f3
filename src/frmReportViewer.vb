' Shows a Crystal Reports file from the application's Reports folder and prints it on request. The
' constructor stores the printer and the values for seven report parameters, then calls
' LoadReport. LoadReport binds the DataSet's first table to the subreport opened as
' BodyPickslip.rpt and writes the stored strings into the main report's parameters. The Load event
' then hands the finished document to the viewer, and PrintReport sends the same document to
' m_strPrinter.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.IO

Public Class frmReportViewer

    Private m_rdReport As ReportDocument
    Private m_dsSource As DataSet
    Private m_strPrinter As String
    Private m_strReportFile As String
    Private m_strBag As String
    Private m_strBlock As String
    Private m_strPickedBy As String
    Private m_strPrisonName As String
    Private m_strPrisonNumber As String
    Private m_strReceiptNos As String
    Private m_strTotalItem As String

    ''' <summary>
    ''' The printer name is only stored here; LoadReport does not apply it, so it reaches the
    ''' document when PrintReport runs or the Printer property is set.
    ''' </summary>
    Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet, ByVal strPrinter As String, ByVal strBag As String, _
            ByVal strBlock As String, ByVal strPickedBy As String, _
            ByVal strPrisonName As String, ByVal strPrisonNumber As String, ByVal strReceiptNos As String, ByVal strTotalItem As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        m_strReportFile = strReportFile
        m_dsSource = dsDataSource
        m_strPrinter = strPrinter
        m_strBag = strBag
        m_strBlock = strBlock
        m_strPickedBy = strPickedBy
        m_strPrisonName = strPrisonName
        m_strPrisonNumber = strPrisonNumber
        m_strReceiptNos = strReceiptNos
        m_strTotalItem = strTotalItem
        LoadReport()

    End Sub

    ''' <summary>
    ''' Setting this updates the loaded document at once, and PrintReport reapplies the stored name
    ''' in any case.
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

    Private Sub Apply()

        Try
            With m_rdReport.PrintOptions
                .PaperOrientation = PaperOrientation.Landscape
                Dim region As CrystalDecisions.Shared.PageMargins = .PageMargins
                region.bottomMargin = 0
                region.topMargin = 0
                region.rightMargin = 0
                region.leftMargin = 0
                .ApplyPageMargins(region)
            End With
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The stored printer name is written again before each print, so the latest value from the
    ''' constructor or Printer is used. It prints one uncollated copy, and the page range 0 to 0
    ''' means every page.
    ''' </summary>
    Public Sub PrintReport()
        m_rdReport.PrintOptions.PrinterName = m_strPrinter
        m_rdReport.PrintToPrinter(1, False, 0, 0)
    End Sub

    Private Sub LoadReport()

        m_rdReport = New ReportDocument
        ' The file name is resolved under a Reports subfolder of the path returned by GetAppPath.
        m_rdReport.Load(System.IO.Path.Combine(System.IO.Path.Combine(GetAppPath, "Reports"), m_strReportFile))
        ' With no DataSet, neither the subreport data nor any parameter is set.
        If Not m_dsSource Is Nothing Then

            Dim objParameterDiscreteValue As ParameterDiscreteValue = New ParameterDiscreteValue
            Dim objParameterFieldDefinitions As ParameterFieldDefinitions
            Dim objParameterFieldDefinition As ParameterFieldDefinition
            Dim objParameterValues As ParameterValues = New ParameterValues
            Dim rdSubreport As ReportDocument
            ' The rows go to the subreport named BodyPickslip.rpt, not to the main report, so that
            ' subreport must exist in the loaded file. Only the first table's DefaultView is
            ' bound, so its sort and row filter apply.
            rdSubreport = m_rdReport.OpenSubreport("BodyPickslip.rpt")
            rdSubreport.SetDataSource(m_dsSource.Tables(0).DefaultView)

            ' The parameter collection is read once and reused for all seven parameters below;
            ' each name must match one defined in the main report.
            objParameterFieldDefinitions = m_rdReport.DataDefinition.ParameterFields
            ' For each parameter, the current values are cleared before the shared discrete value
            ' is added, so exactly one value is applied. The same ParameterDiscreteValue object is
            ' reassigned for every name.
            objParameterFieldDefinition = objParameterFieldDefinitions("Name")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strPrisonName
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)



            objParameterFieldDefinition = objParameterFieldDefinitions("TotalItem")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strTotalItem
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            objParameterFieldDefinition = objParameterFieldDefinitions("Bag")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strBag
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            objParameterFieldDefinition = objParameterFieldDefinitions("Block")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strBlock
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            ' PrisonerCode takes m_strPrisonNumber and OrdersNo takes m_strReceiptNos, so the
            ' report's parameter names differ from the field names here.
            objParameterFieldDefinition = objParameterFieldDefinitions("PrisonerCode")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strPrisonNumber
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            objParameterFieldDefinition = objParameterFieldDefinitions("OrdersNo")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strReceiptNos
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

            objParameterFieldDefinition = objParameterFieldDefinitions("PickedBy")
            objParameterValues = objParameterFieldDefinition.CurrentValues
            objParameterDiscreteValue.Value = m_strPickedBy
            objParameterValues.Clear()
            objParameterValues.Add(objParameterDiscreteValue)
            objParameterFieldDefinition.ApplyCurrentValues(objParameterValues)

        End If

    End Sub

    Private Sub frmReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Any error while binding or refreshing is shown in a message box instead of closing
            ' the form.
            crvReport.ReportSource = m_rdReport
            crvReport.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
