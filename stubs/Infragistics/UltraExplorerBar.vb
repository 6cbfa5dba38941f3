' Stands in for the Infragistics UltraExplorerBar (Infragistics.Win.UltraWinExplorerBar). Each
' group is shown as a caption and each of its items as a Button whose Text is the item's Text;
' clicking that Button (or Button.PerformClick) raises ItemClick with the item.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    ''' <summary>
    ''' GroupsCollection.AddRange sets each group's Owner and rebuilds, and ItemsCollection.AddRange
    ''' rebuilds through that Owner, so items added before their group is attached appear at the
    ''' group's AddRange. Rebuild does nothing between BeginInit and EndInit; otherwise it disposes
    ''' all child controls and stacks captions 28 pixels high and buttons 36, or 36 plus the larger
    ''' of image and ImageSizeLarge height.
    ''' </summary>
    Public Enum UltraExplorerBarStyle
        [Default]
        ExplorerBar
    End Enum

    Public Enum GroupStyle
        [Default]
        ListWithSmallImages
    End Enum

    Public Class UltraExplorerBar
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly m_groups As GroupsCollection
        Private m_initializing As Boolean

        Public Event ItemClick As EventHandler(Of ItemEventArgs)

        Public Sub New()
            m_groups = New GroupsCollection(Me)
        End Sub

        Public ReadOnly Property Groups As GroupsCollection
            Get
                Return m_groups
            End Get
        End Property

        Public ReadOnly Property GroupSettings As New GroupSettings
        Public Property ImageSizeLarge As Size
        Public Property SettingsKey As String
        ''' <summary>
        ''' Style and GroupSettings.Style are only stored here, and the layout is the same whatever
        ''' they hold, unlike the library, where they set the bar's look.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            Rebuild()
        End Sub

        ''' <summary>Recreates the shown captions and item buttons, top to bottom.</summary>
        Friend Sub Rebuild()
            If m_initializing Then Return
            For i As Integer = Controls.Count - 1 To 0 Step -1
                Controls(i).Dispose()
            Next
            Dim y As Integer = 0
            For Each g As UltraExplorerBarGroup In m_groups
                Dim caption As New Label With {.Text = g.Text, .Font = New Font(Font, FontStyle.Bold),
                    .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption,
                    .ForeColor = SystemColors.ActiveCaptionText}
                caption.SetBounds(0, y, ClientSize.Width, 28)
                caption.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                Controls.Add(caption)
                y += caption.Height
                For Each item As UltraExplorerBarItem In g.Items
                    Dim b As New Button With {.Text = item.Text, .Tag = item}
                    Dim img As Image = TryCast(item.Settings.AppearancesLarge.Appearance?.Image, Image)
                    If img IsNot Nothing Then
                        b.Image = img
                        b.TextImageRelation = TextImageRelation.ImageAboveText
                    End If
                    b.SetBounds(0, y, ClientSize.Width, If(img Is Nothing, 36, Math.Max(img.Height, ImageSizeLarge.Height) + 36))
                    b.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right
                    AddHandler b.Click, Sub(sender As Object, e As EventArgs) RaiseEvent ItemClick(Me, New ItemEventArgs(DirectCast(DirectCast(sender, Button).Tag, UltraExplorerBarItem)))
                    Controls.Add(b)
                    y += b.Height
                Next
            Next
        End Sub
    End Class

    Public Class GroupSettings
        Public Property Style As GroupStyle
    End Class

    Public Class GroupsCollection
        Inherits Collection(Of UltraExplorerBarGroup)

        Private ReadOnly m_owner As UltraExplorerBar

        Friend Sub New(owner As UltraExplorerBar)
            m_owner = owner
        End Sub

        Public Sub AddRange(groups As UltraExplorerBarGroup())
            For Each g As UltraExplorerBarGroup In groups
                Items.Add(g)
                g.Owner = m_owner
            Next
            m_owner.Rebuild()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Friend Owner As UltraExplorerBar

        Public Sub New()
            Items = New ItemsCollection(Me)
        End Sub

        Public ReadOnly Property Items As ItemsCollection
        Public Property Text As String
    End Class

    Public Class ItemsCollection
        Inherits Collection(Of UltraExplorerBarItem)

        Private ReadOnly m_group As UltraExplorerBarGroup

        Friend Sub New(group As UltraExplorerBarGroup)
            m_group = group
        End Sub

        Public Sub AddRange(items As UltraExplorerBarItem())
            For Each i As UltraExplorerBarItem In items
                Me.Items.Add(i)
            Next
            m_group.Owner?.Rebuild()
        End Sub
    End Class

    Public Class UltraExplorerBarItem
        Public Property Key As String
        Public Property Text As String
        Public ReadOnly Property Settings As New ItemSettings
    End Class

    Public Class ItemSettings
        Public ReadOnly Property AppearancesLarge As New AppearancesHolder
    End Class

    Public Class AppearancesHolder
        Public Property Appearance As Appearance
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As UltraExplorerBarItem

        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
    End Class

End Namespace
