' Stand-in for the CrystalDecisions.Windows.Forms report viewer of Crystal Reports: a control that
' shows the report text of its ReportDocument (same text as a print job, see Engine.vb) in a
' read-only multiline TextBox. Its Text property returns that text.
Option Strict On
Imports System.Drawing
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine

Namespace CrystalDecisions.Windows.Forms

    Public Enum ToolPanelViewType
        None = 0
        GroupTree
    End Enum

    Public Class CrystalReportViewer
        Inherits Control

        Private ReadOnly m_box As New TextBox With {
            .Multiline = True, .ReadOnly = True, .WordWrap = False, .ScrollBars = ScrollBars.Both,
            .Dock = DockStyle.Fill, .Font = New Font(FontFamily.GenericMonospace, 9.0F)}
        Private m_source As Object

        Public Sub New()
            Controls.Add(m_box)
        End Sub

        ''' <summary>The ReportDocument to show; the text is rebuilt on set and on Refresh.</summary>
        Public Property ReportSource As Object
            Get
                Return m_source
            End Get
            Set(ByVal value As Object)
                m_source = value
                ShowReport()
            End Set
        End Property

        Public Property ToolPanelView As ToolPanelViewType = ToolPanelViewType.GroupTree
        Public Property ActiveViewIndex As Integer
        Public Property ShowPrintButton As Boolean = True

        Public Property BorderStyle As BorderStyle
            Get
                Return m_box.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                m_box.BorderStyle = value
            End Set
        End Property

        ''' <summary>The report text shown.</summary>
        Public Overrides Property Text As String
            Get
                Return m_box.Text
            End Get
            Set(ByVal value As String)
                m_box.Text = value
            End Set
        End Property

        Public Overrides Sub Refresh()
            ShowReport()
            MyBase.Refresh()
        End Sub

        Private Sub ShowReport()
            Dim doc = TryCast(m_source, ReportDocument)
            If doc Is Nothing Then
                m_box.Text = ""
                Return
            End If
            Try
                m_box.Text = doc.RenderText()
            Catch ex As ObjectDisposedException
                m_box.Text = "(report disposed)"
            End Try
        End Sub
    End Class

End Namespace
