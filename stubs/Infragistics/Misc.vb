' Stand-in for Infragistics NetAdvantage WinForms (Infragistics.Win.Misc and UltraWinProgressBar):
' UltraFlowLayoutManager lays its container's visible children out left to right, wrapping to a new
' line at the container's width (also for children added later); UltraLabel is a label;
' UltraProgressBar draws its value as a bar with its Text, "[Formatted]" standing for the percentage.
Imports System.ComponentModel
Imports Infragistics.Win.Layout

Namespace Infragistics.Win.Misc

    Public Class UltraFlowLayoutManager
        Inherits Component
        Implements ISupportInitialize

        Private m_ctlContainer As Control
        Private m_blnInit As Boolean
        Private m_blnBusy As Boolean

        ''' <summary>
        ''' Both alignments are kept but never read by Container_Layout, which always packs children
        ''' from the top-left, whereas UltraFlowLayoutManager aligns its lines by these settings.
        ''' </summary>
        Public Property HorizontalAlignment As DefaultableFlowLayoutAlignment
        Public Property VerticalAlignment As DefaultableFlowLayoutAlignment

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public WriteOnly Property ContainerControl As Control
            Set(value As Control)
                If m_ctlContainer IsNot Nothing Then RemoveHandler m_ctlContainer.Layout, AddressOf Container_Layout
                m_ctlContainer = value
                If value IsNot Nothing Then
                    AddHandler value.Layout, AddressOf Container_Layout
                    If Not m_blnInit Then value.PerformLayout()
                End If
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_blnInit = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_blnInit = False
            If m_ctlContainer IsNot Nothing Then m_ctlContainer.PerformLayout()
        End Sub

        ''' <summary>Places each visible child after the previous one, with its margins; a child that
        ''' would pass the right edge starts a new line below the tallest child of the line.</summary>
        Private Sub Container_Layout(sender As Object, e As LayoutEventArgs)
            If m_blnBusy OrElse m_blnInit Then Return
            m_blnBusy = True
            Try
                Dim pad As Padding = m_ctlContainer.Padding
                Dim intRight As Integer = m_ctlContainer.ClientSize.Width - pad.Right
                Dim ptScroll As Point = If(TypeOf m_ctlContainer Is ScrollableControl, CType(m_ctlContainer, ScrollableControl).AutoScrollPosition, Point.Empty)
                Dim intX As Integer = pad.Left, intY As Integer = pad.Top, intLineHeight As Integer = 0
                For Each ctl As Control In m_ctlContainer.Controls
                    If Not ctl.Visible Then Continue For
                    Dim intWidth As Integer = ctl.Margin.Horizontal + ctl.Width
                    If intX > pad.Left AndAlso intX + intWidth > intRight Then
                        intX = pad.Left
                        intY += intLineHeight
                        intLineHeight = 0
                    End If
                    ctl.Location = New Point(intX + ctl.Margin.Left + ptScroll.X, intY + ctl.Margin.Top + ptScroll.Y)
                    intX += intWidth
                    intLineHeight = Math.Max(intLineHeight, ctl.Margin.Vertical + ctl.Height)
                Next
            Finally
                m_blnBusy = False
            End Try
        End Sub
    End Class

    Public Class UltraLabel
        Inherits Label
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinProgressBar

    Public Class UltraProgressBar
        Inherits Control

        Private m_intMinimum As Integer = 0
        Private m_intMaximum As Integer = 100
        Private m_intValue As Integer = 0

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        End Sub

        ''' <summary>
        ''' Write-only here, as is Maximum, unlike UltraProgressBar, where both can also be read.
        ''' </summary>
        Public WriteOnly Property Minimum As Integer
            Set(value As Integer)
                m_intMinimum = value
                Me.Value = m_intValue
            End Set
        End Property

        Public WriteOnly Property Maximum As Integer
            Set(value As Integer)
                m_intMaximum = value
                Me.Value = m_intValue
            End Set
        End Property

        Public Property Value As Integer
            Get
                Return m_intValue
            End Get
            Set(value As Integer)
                m_intValue = Math.Max(m_intMinimum, Math.Min(m_intMaximum, value))
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim rect As Rectangle = ClientRectangle
            Dim intRange As Integer = Math.Max(1, m_intMaximum - m_intMinimum)
            Dim intPercent As Integer = CInt((m_intValue - m_intMinimum) * 100L \ intRange)
            e.Graphics.Clear(SystemColors.Window)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, rect.X, rect.Y, CInt(rect.Width * CLng(m_intValue - m_intMinimum) \ intRange), rect.Height)
            e.Graphics.DrawRectangle(SystemPens.ControlDark, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
            TextRenderer.DrawText(e.Graphics, Text.Replace("[Formatted]", intPercent & "%"), Font, rect, ForeColor,
                                  TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

End Namespace
