' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win.UltraWinExplorerBar): a menu bar that
' draws each group's caption and, below it, its items (image of ImageSizeLarge above the text); clicking
' an item makes it the active one and raises ItemClick with it. Setting Active only highlights.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum UltraExplorerBarStyle
        Listbar = 1
    End Enum

    Public Enum GroupStyle
        [Default] = 0
    End Enum

    Public Class ItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As UltraExplorerBarItem

        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub
    End Class

    Public Class UltraExplorerBarGroupSettings
        Public Property Style As GroupStyle
    End Class

    Public Class AppearancesHolder
        Public Property Appearance As New Appearance
        Public Property ActiveAppearance As New Appearance
    End Class

    Public Class UltraExplorerBarItemSettings
        Public ReadOnly Property AppearancesLarge As New AppearancesHolder
    End Class

    Public Class UltraExplorerBarItem
        Private m_blnActive As Boolean
        Friend m_grpOwner As UltraExplorerBarGroup

        Public Property Key As String
        Public Property Text As String
        Public ReadOnly Property Settings As New UltraExplorerBarItemSettings

        ''' <summary>The active item is drawn highlighted with its active image; one at a time per bar.</summary>
        Public Property Active As Boolean
            Get
                Return m_blnActive
            End Get
            Set(value As Boolean)
                Dim bar As UltraExplorerBar = If(m_grpOwner Is Nothing, Nothing, m_grpOwner.m_barOwner)
                If value AndAlso bar IsNot Nothing Then
                    For Each grp As UltraExplorerBarGroup In bar.Groups
                        For Each itm As UltraExplorerBarItem In grp.Items
                            itm.m_blnActive = False
                        Next
                    Next
                End If
                m_blnActive = value
                If bar IsNot Nothing Then bar.Invalidate()
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits Collection(Of UltraExplorerBarItem)
        Private ReadOnly m_grpOwner As UltraExplorerBarGroup

        Friend Sub New(grpOwner As UltraExplorerBarGroup)
            m_grpOwner = grpOwner
        End Sub

        Public Sub AddRange(items() As UltraExplorerBarItem)
            For Each itm As UltraExplorerBarItem In items
                Add(itm)
            Next
        End Sub

        Default Public Overloads ReadOnly Property Item(strKey As String) As UltraExplorerBarItem
            Get
                For Each itm As UltraExplorerBarItem In Me
                    If String.Equals(itm.Key, strKey, StringComparison.OrdinalIgnoreCase) Then Return itm
                Next
                Throw New ArgumentException("Key not found: " & strKey)
            End Get
        End Property

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarItem)
            item.m_grpOwner = m_grpOwner
            MyBase.InsertItem(index, item)
            m_grpOwner.Refresh()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Friend m_barOwner As UltraExplorerBar
        Public Property Text As String
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection

        Public Sub New()
            Items = New UltraExplorerBarItemsCollection(Me)
        End Sub

        Friend Sub Refresh()
            If m_barOwner IsNot Nothing Then m_barOwner.Invalidate()
        End Sub
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits Collection(Of UltraExplorerBarGroup)
        Private ReadOnly m_barOwner As UltraExplorerBar

        Friend Sub New(barOwner As UltraExplorerBar)
            m_barOwner = barOwner
        End Sub

        Public Sub AddRange(groups() As UltraExplorerBarGroup)
            For Each grp As UltraExplorerBarGroup In groups
                Add(grp)
            Next
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As UltraExplorerBarGroup)
            item.m_barOwner = m_barOwner
            MyBase.InsertItem(index, item)
            m_barOwner.Invalidate()
        End Sub
    End Class

    Public Class UltraExplorerBar
        Inherits Control
        Implements ISupportInitialize

        Private Const HEADER_HEIGHT As Integer = 28
        Public Event ItemClick(sender As Object, e As ItemEventArgs)

        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public ReadOnly Property GroupSettings As New UltraExplorerBarGroupSettings
        Public Property ImageSizeLarge As Size = New Size(32, 32)
        ''' <summary>
        ''' Stored but never read: every group's items are laid out and drawn at once, whereas
        ''' UltraExplorerBar in Listbar style shows the items of only the selected group.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle

        Public Sub New()
            Groups = New UltraExplorerBarGroupsCollection(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = SystemColors.Control
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        ''' <summary>Each group: a caption band, then one cell per item, image above text.</summary>
        Private Iterator Function LayoutItems() As IEnumerable(Of KeyValuePair(Of Object, Rectangle))
            Dim intY As Integer = 0
            Dim intItemHeight As Integer = ImageSizeLarge.Height + Font.Height + 12
            For Each grp As UltraExplorerBarGroup In Groups
                Yield New KeyValuePair(Of Object, Rectangle)(grp, New Rectangle(0, intY, Width, HEADER_HEIGHT))
                intY += HEADER_HEIGHT
                For Each itm As UltraExplorerBarItem In grp.Items
                    Yield New KeyValuePair(Of Object, Rectangle)(itm, New Rectangle(0, intY, Width, intItemHeight))
                    intY += intItemHeight
                Next
            Next
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            For Each kv As KeyValuePair(Of Object, Rectangle) In LayoutItems()
                Dim rect As Rectangle = kv.Value
                If TypeOf kv.Key Is UltraExplorerBarGroup Then
                    g.FillRectangle(SystemBrushes.ControlDark, rect)
                    Using fntBold As New Font(Font, FontStyle.Bold)
                        TextRenderer.DrawText(g, CType(kv.Key, UltraExplorerBarGroup).Text, fntBold, rect, SystemColors.ControlLightLight,
                                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                    End Using
                    Continue For
                End If
                Dim itm As UltraExplorerBarItem = CType(kv.Key, UltraExplorerBarItem)
                Dim app As Appearance = If(itm.Active, itm.Settings.AppearancesLarge.ActiveAppearance, itm.Settings.AppearancesLarge.Appearance)
                If itm.Active Then g.FillRectangle(SystemBrushes.Highlight, rect)
                If app.BackColor <> Color.Empty Then
                    Using br As New SolidBrush(app.BackColor)
                        g.FillRectangle(br, rect)
                    End Using
                End If
                Dim img As Image = If(app.Image, itm.Settings.AppearancesLarge.Appearance.Image)
                If img IsNot Nothing Then g.DrawImage(img, New Rectangle(rect.X + (rect.Width - ImageSizeLarge.Width) \ 2, rect.Y + 4, ImageSizeLarge.Width, ImageSizeLarge.Height))
                Dim clrText As Color = If(app.ForeColor <> Color.Empty, app.ForeColor, If(itm.Active, SystemColors.HighlightText, ForeColor))
                TextRenderer.DrawText(g, itm.Text, Font, New Rectangle(rect.X, rect.Y + ImageSizeLarge.Height + 6, rect.Width, Font.Height + 4), clrText,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.EndEllipsis)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For Each kv As KeyValuePair(Of Object, Rectangle) In LayoutItems()
                If TypeOf kv.Key Is UltraExplorerBarItem AndAlso kv.Value.Contains(e.Location) Then
                    PerformClick(CType(kv.Key, UltraExplorerBarItem))
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>What a click on the item does: activate it, then raise ItemClick.</summary>
        Public Sub PerformClick(itm As UltraExplorerBarItem)
            itm.Active = True
            RaiseEvent ItemClick(Me, New ItemEventArgs(itm))
        End Sub
    End Class

End Namespace
