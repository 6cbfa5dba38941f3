' Stand-in for the CrystalDecisions.Shared parts of Crystal Reports that OrderPicking calls:
' parameter values, page margins, paper size and orientation. Plain data holders, no engine.
Option Strict On
Imports System.Collections.ObjectModel

Namespace CrystalDecisions.Shared

    ''' <summary>One value for a report parameter.</summary>
    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    ''' <summary>The values of one report parameter (Clear, Add, Count, Item come from Collection).</summary>
    Public Class ParameterValues
        Inherits Collection(Of ParameterDiscreteValue)
    End Class

    ''' <summary>Page margins; the callers set the fields on a copy and hand it back.</summary>
    Public Structure PageMargins
        Public leftMargin As Integer
        Public topMargin As Integer
        Public rightMargin As Integer
        Public bottomMargin As Integer

        Public Sub New(ByVal leftMargin As Integer, ByVal topMargin As Integer, ByVal rightMargin As Integer, ByVal bottomMargin As Integer)
            Me.leftMargin = leftMargin
            Me.topMargin = topMargin
            Me.rightMargin = rightMargin
            Me.bottomMargin = bottomMargin
        End Sub
    End Structure

    Public Enum PaperSize
        DefaultPaperSize = 0
    End Enum

    Public Enum PaperOrientation
        DefaultPaperOrientation = 0
        Landscape
    End Enum

End Namespace
