' Stands in for Infragistics (the vendor's WinForms controls): Infragistics.Win.Misc
' (UltraButton, UltraLabel, UltraFlowLayoutManager) over standard WinForms.
Imports Infragistics.Win
Imports Infragistics.Win.Layout

Namespace Infragistics.Win.Misc

    ''' <summary>A Button whose Appearance (image, colours, font, alignment) is applied to it.</summary>
    Public Class UltraButton
        Inherits Button

        Private WithEvents m_app As Appearance
        Private m_applying As Boolean

        Public Sub New()
            TextImageRelation = TextImageRelation.ImageAboveText
        End Sub

        Public Property Appearance As Appearance
            Get
                If m_app Is Nothing Then m_app = New Appearance()
                Return m_app
            End Get
            Set(value As Appearance)
                m_app = value
                ApplyLook()
            End Set
        End Property

        Private Sub ApplyLook() Handles m_app.Changed
            m_applying = True
            ApplyTo(Me, m_app, Font)
            m_applying = False
        End Sub

        ''' <summary>A font set after the appearance keeps the appearance's size and weight.</summary>
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If Not m_applying AndAlso m_app IsNot Nothing AndAlso m_app.HasFont Then ApplyLook()
        End Sub
    End Class

    ''' <summary>A Label whose Appearance is applied to it.</summary>
    Public Class UltraLabel
        Inherits Label

        Private WithEvents m_app As Appearance
        Private m_applying As Boolean

        Public Property Appearance As Appearance
            Get
                If m_app Is Nothing Then m_app = New Appearance()
                Return m_app
            End Get
            Set(value As Appearance)
                m_app = value
                ApplyLook()
            End Set
        End Property

        Private Sub ApplyLook() Handles m_app.Changed
            m_applying = True
            ApplyTo(Me, m_app, Font)
            m_applying = False
        End Sub

        ''' <summary>A font set after the appearance keeps the appearance's size and weight.</summary>
        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            If Not m_applying AndAlso m_app IsNot Nothing AndAlso m_app.HasFont Then ApplyLook()
        End Sub
    End Class

    ''' <summary>Lays the child controls of its container out in rows, left to right, wrapping at
    ''' the container's width: each item has HorizontalGap before it and VerticalGap above it,
    ''' offset by the margins.</summary>
    Public Class UltraFlowLayoutManager
        Inherits Component
        Implements ISupportInitialize

        Private WithEvents m_container As Control
        Private WithEvents m_margins As New Margins()
        Private m_align As DefaultableFlowLayoutAlignment
        Private m_hGap, m_vGap As Integer
        Private m_initializing As Boolean

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ContainerControl As Control
            Get
                Return m_container
            End Get
            Set(value As Control)
                m_container = value
                Arrange()
            End Set
        End Property

        Public ReadOnly Property Margins As Margins
            Get
                Return m_margins
            End Get
        End Property

        Public Property HorizontalAlignment As DefaultableFlowLayoutAlignment
            Get
                Return m_align
            End Get
            Set(value As DefaultableFlowLayoutAlignment)
                m_align = value : Arrange()
            End Set
        End Property

        Public Property HorizontalGap As Integer
            Get
                Return m_hGap
            End Get
            Set(value As Integer)
                m_hGap = value : Arrange()
            End Set
        End Property

        Public Property VerticalGap As Integer
            Get
                Return m_vGap
            End Get
            Set(value As Integer)
                m_vGap = value : Arrange()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            Arrange()
        End Sub

        Private Sub OnContainerChanged() Handles m_container.Layout, m_container.VisibleChanged, m_margins.Changed
            Arrange()
        End Sub

        Private m_busy As Boolean

        Private Sub Arrange()
            If m_initializing OrElse m_busy OrElse m_container Is Nothing Then Return
            m_busy = True
            Try
                ArrangeItems()
            Finally
                m_busy = False
            End Try
        End Sub

        Private Sub ArrangeItems()
            ' Hidden children take no place; while the container is not shown yet every child
            ' reports hidden, so all are placed and the layout runs again once it is shown.
            Dim items = m_container.Controls.Cast(Of Control)().Where(Function(c) c.Visible OrElse Not m_container.Visible).ToList()
            Dim right As Integer = m_container.ClientSize.Width - m_margins.Right
            Dim y As Integer = m_margins.Top + m_vGap
            Dim i As Integer = 0
            While i < items.Count
                ' Collect one row: as many items as fit before the right edge (at least one).
                Dim row As New List(Of Control)
                Dim x As Integer = m_margins.Left
                Dim rowHeight As Integer = 0
                While i < items.Count
                    Dim w = items(i).Width
                    If row.Count > 0 AndAlso x + m_hGap + w + m_hGap > right Then Exit While
                    row.Add(items(i))
                    x += m_hGap + w
                    rowHeight = Math.Max(rowHeight, items(i).Height)
                    i += 1
                End While
                Dim shift As Integer = 0
                Dim spare As Integer = right - (x + m_hGap)
                If m_align = DefaultableFlowLayoutAlignment.Center Then shift = Math.Max(0, spare \ 2)
                x = m_margins.Left + shift
                For Each c In row
                    c.Location = New Point(x + m_hGap, y)
                    x += m_hGap + c.Width
                Next
                y += rowHeight + m_vGap
            End While
        End Sub
    End Class

End Namespace
