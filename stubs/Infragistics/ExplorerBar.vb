' Stands in for Infragistics (the vendor's WinForms controls): UltraWinExplorerBar, a side bar of
' groups whose items are shown as large image buttons and raise ItemClick.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinExplorerBar

    Public Enum UltraExplorerBarStyle
        [Default] = 0
        ExplorerBar = 1
        Listbar = 2
        OutlookPlus = 6
        VisualStudio2008Toolbox = 7
    End Enum

    Public Enum GroupStyle
        [Default] = 0
        ControlContainer = 1
        ControlContainerAsStaticText = 2
        ExplorerBarItemFlat = 3
        LargeImages = 4
        LargeImagesWithText = 5
        LargeImagesWithTextBelow = 6
        LargeImagesList = 7
        ListView = 8
        Office2003ToolbarsGallery = 10
        Office2010 = 11
        OutlookNavigationPane = 12
        VisualStudio2005 = 13
    End Enum

    Public Class AppearancesLarge
        Public Property Appearance As Appearance
        ''' <summary>
        ''' This is stored only: Rebuild reads the bar's Appearance colors and each item's
        ''' Appearance image, but never this one. The active item therefore looks like every other
        ''' item, unlike Infragistics, which applies ActiveAppearance to the active item.
        ''' </summary>
        Public Property ActiveAppearance As Appearance
    End Class

    ''' <summary>Item settings of the bar, of a group or of one item.</summary>
    Public Class ItemSettings
        Public ReadOnly Property AppearancesLarge As New AppearancesLarge()
        Public Property UseDefaultImage As DefaultableBoolean
    End Class

    Public Class GroupSettings
        Public Property Style As GroupStyle
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class

    Public Class UltraExplorerBarItem
        Private m_text As String = ""
        Private m_visible As Boolean = True
        Friend Owner As UltraExplorerBar
        Friend Button As Button

        Public Property Key As String
        Public ReadOnly Property Settings As New ItemSettings()

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = value
                If Button IsNot Nothing Then Button.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                If Button IsNot Nothing Then Button.Visible = value
            End Set
        End Property
    End Class

    Public Class UltraExplorerBarItemsCollection
        Inherits List(Of UltraExplorerBarItem)

        Friend Owner As UltraExplorerBarGroup

        ''' <summary>
        ''' Only this AddRange and the groups' AddRange redraw the bar. The Add, Insert, Remove and
        ''' Clear inherited from List change the list without a Rebuild, whereas an Infragistics
        ''' explorer bar follows every change to its groups and items.
        ''' </summary>
        Public Overloads Sub AddRange(items As UltraExplorerBarItem())
            MyBase.AddRange(items)
            Owner.Changed()
        End Sub
    End Class

    Public Class UltraExplorerBarGroup
        Private m_text As String = ""
        Private m_visible As Boolean = True
        Friend Owner As UltraExplorerBar
        Friend Header As Label

        Public Sub New()
            Items = New UltraExplorerBarItemsCollection() With {.Owner = Me}
        End Sub

        Public Property Key As String
        Public ReadOnly Property Items As UltraExplorerBarItemsCollection
        Public ReadOnly Property ItemSettings As New ItemSettings()

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = value
                If Header IsNot Nothing Then Header.Text = value
            End Set
        End Property

        ''' <summary>A hidden group shows neither its caption nor its items.</summary>
        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(value As Boolean)
                m_visible = value
                Changed()
            End Set
        End Property

        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Rebuild()
        End Sub
    End Class

    Public Class UltraExplorerBarGroupsCollection
        Inherits List(Of UltraExplorerBarGroup)

        Friend Owner As UltraExplorerBar

        Public Overloads Sub AddRange(groups As UltraExplorerBarGroup())
            MyBase.AddRange(groups)
            Owner.Rebuild()
        End Sub
    End Class

    ''' <summary>Each group is a caption followed by one button per item (image above text);
    ''' clicking a button raises ItemClick with that item.</summary>
    Public Class UltraExplorerBar
        Inherits UserControl
        Implements ISupportInitialize

        Private ReadOnly m_panel As New FlowLayoutPanel()
        Private m_initializing As Boolean

        Public Event ItemClick(sender As Object, e As ItemEventArgs)

        Public Sub New()
            Groups = New UltraExplorerBarGroupsCollection() With {.Owner = Me}
            m_panel.Dock = DockStyle.Fill
            m_panel.FlowDirection = FlowDirection.TopDown
            m_panel.WrapContents = False
            m_panel.AutoScroll = True
            Controls.Add(m_panel)
        End Sub

        Public ReadOnly Property Groups As UltraExplorerBarGroupsCollection
        Public ReadOnly Property GroupSettings As New GroupSettings()
        Public ReadOnly Property ItemSettings As New ItemSettings()
        Public Property ImageSizeLarge As Size = New Size(32, 32)
        ''' <summary>
        ''' This is stored only, as are GroupSettings.Style and UseDefaultImage. Every style is
        ''' drawn as the same top-down list of caption labels and item buttons, whereas in
        ''' Infragistics these settings change how the bar, its groups and its items look.
        ''' </summary>
        Public Property Style As UltraExplorerBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_initializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_initializing = False
            Rebuild()
        End Sub

        Friend Sub Rebuild()
            If m_initializing Then Return
            m_panel.SuspendLayout()
            m_panel.Controls.Clear()
            Dim barApp = ItemSettings.AppearancesLarge.Appearance
            For Each g In Groups
                g.Owner = Me
                If Not g.Visible Then
                    For Each it In g.Items
                        it.Owner = Me
                        it.Button = Nothing
                    Next
                    g.Header = Nothing
                    Continue For
                End If
                ' The caption is a plain Label with no click handler, so clicking it does nothing.
                ' In Infragistics, clicking a group header expands, collapses or selects the
                ' group, depending on the style.
                g.Header = New Label() With {.Text = g.Text, .AutoSize = False, .Height = Font.Height + 8,
                    .TextAlign = ContentAlignment.MiddleLeft, .BackColor = SystemColors.ActiveCaption,
                    .ForeColor = SystemColors.ActiveCaptionText, .Font = New Font(Font, FontStyle.Bold), .Margin = New Padding(0, 0, 0, 2)}
                m_panel.Controls.Add(g.Header)
                For Each it In g.Items
                    it.Owner = Me
                    Dim b As New Button() With {.Text = it.Text, .Visible = it.Visible, .Tag = it,
                        .TextImageRelation = TextImageRelation.ImageAboveText, .Margin = New Padding(2),
                        .Height = ImageSizeLarge.Height + 2 * Font.Height + 12}
                    Dim app = it.Settings.AppearancesLarge.Appearance
                    If app IsNot Nothing AndAlso app.Bitmap IsNot Nothing Then b.Image = Scaled(app.Bitmap)
                    If barApp IsNot Nothing Then
                        If Not barApp.BackColor.IsEmpty Then b.BackColor = barApp.BackColor
                        If Not barApp.ForeColor.IsEmpty Then b.ForeColor = barApp.ForeColor
                    End If
                    AddHandler b.Click, AddressOf OnButtonClick
                    it.Button = b
                    m_panel.Controls.Add(b)
                Next
            Next
            SizeButtons()
            m_panel.ResumeLayout()
        End Sub

        Private Function Scaled(img As Image) As Image
            If ImageSizeLarge.IsEmpty OrElse img.Size = ImageSizeLarge Then Return img
            Return New Bitmap(img, ImageSizeLarge)
        End Function

        Private Sub SizeButtons()
            Dim all = m_panel.Controls.Cast(Of Control)().ToList()
            Dim tall = all.Sum(Function(c) c.Height + c.Margin.Vertical) > ClientSize.Height
            Dim w = Math.Max(20, ClientSize.Width - If(tall, SystemInformation.VerticalScrollBarWidth, 0) - 4)
            For Each c In all
                c.Width = w
            Next
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            SizeButtons()
        End Sub

        Private Sub OnButtonClick(sender As Object, e As EventArgs)
            RaiseEvent ItemClick(Me, New ItemEventArgs(DirectCast(DirectCast(sender, Control).Tag, UltraExplorerBarItem)))
        End Sub
    End Class

End Namespace
