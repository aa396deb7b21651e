' Stand-in for the DevComponents DotNetBar controls, which can't be had: only the members that
' Messenger calls, built on WinForms. Bars are tool strips docked into the manager's dock sites;
' a click on a button raises its Click and the manager's ItemClick with the button as sender.
' The balloon is a borderless form that closes itself after its timeout.
Imports System.ComponentModel

Namespace Global.DevComponents.DotNetBar

    Public Enum eShortcut
        F1
        CtrlC
        CtrlA
        CtrlV
        CtrlX
        CtrlZ
        Del
        Ins
    End Enum

    Public Enum eDotNetBarStyle
        OfficeXP
    End Enum

    Public Enum eMenuDropShadow
        Show
    End Enum

    Public Enum eBackgroundImagePosition
        Tile
    End Enum

    Public Enum eDockSide
        Top
        Bottom
    End Enum

    Public Enum eHotTrackingStyle
        Image
    End Enum

    Public Enum eButtonStyle
        ImageAndText
    End Enum

    Public Enum eImagePosition
        Top
    End Enum

    Public Enum eAlertAnimation
        BottomToTop
    End Enum

    Public Class DotNetBarManager
        Inherits Component

        Public Event ItemClick As EventHandler

        ''' <summary>
        ''' The list is only held here and nothing in this stub reads it, so no shortcut is
        ''' dispatched, whereas DotNetBar passes the listed shortcuts, such as Ctrl+C, on to the
        ''' focused control.
        ''' </summary>
        Public ReadOnly AutoDispatchShortcuts As New List(Of eShortcut)
        Public ReadOnly Bars As New BarCollection(Me)
        Public Property TopDockSite As DockSite
        Public Property BottomDockSite As DockSite
        Public Property LeftDockSite As DockSite
        Public Property RightDockSite As DockSite
        Public Property DefinitionName As String
        Public Property ParentForm As Form
        Public Property Style As eDotNetBarStyle
        Public Property ThemeAware As Boolean
        Public Property MenuDropShadow As eMenuDropShadow
        Public Property SuspendLayout As Boolean

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Function GetItem(ByVal name As String) As BaseItem
            For Each b As Bar In Bars
                For Each item As ToolStripItem In b.Items
                    If item.Name = name Then Return CType(item, BaseItem)
                Next
            Next
            Return Nothing
        End Function

        Friend Sub OnItemClick(ByVal item As BaseItem)
            RaiseEvent ItemClick(item, EventArgs.Empty)
        End Sub

        Friend Function SiteFor(ByVal side As eDockSide) As DockSite
            If side = eDockSide.Bottom Then Return BottomDockSite
            Return TopDockSite
        End Function
    End Class

    Public Class BarCollection
        Inherits System.Collections.ObjectModel.Collection(Of Bar)

        Private ReadOnly mManager As DotNetBarManager

        Friend Sub New(ByVal manager As DotNetBarManager)
            mManager = manager
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As Bar)
            item.Manager = mManager
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    ''' <summary>A panel at one edge of the form that holds the bars docked there.</summary>
    Public Class DockSite
        Inherits Control

        Public Property BackgroundImageAlpha As Byte
        Public Property DocumentDockContainer As Object

        Friend Sub DockBar(ByVal b As Bar)
            b.Dock = DockStyle.Top
            Controls.Add(b)
            AddHandler b.SizeChanged, Sub() FitBars()
            FitBars()
        End Sub

        Private Sub FitBars()
            Dim h As Integer = 0
            For Each c As Control In Controls
                h += c.Height
            Next
            Height = h
        End Sub
    End Class

    ''' <summary>
    ''' The stub's renderer paints with only BarBackground, ItemText, and the hot and pressed text
    ''' and background colors. The border, expanded, menu and ItemBackground colors are held but
    ''' draw nothing, unlike DotNetBar, which paints with its whole scheme.
    ''' </summary>
    Public Class ColorScheme
        Public Property BarBackground As Color = SystemColors.Control
        Public Property ItemBackground As Color
        Public Property ItemText As Color = SystemColors.ControlText
        Public Property ItemHotText As Color = SystemColors.ControlText
        Public Property ItemPressedText As Color = SystemColors.ControlText
        Public Property ItemHotBackground As Color = SystemColors.ControlLight
        Public Property ItemHotBorder As Color
        Public Property ItemPressedBackground As Color = SystemColors.ControlDark
        Public Property ItemPressedBorder As Color
        Public Property ItemExpandedText As Color
        Public Property ItemExpandedBackground As Color
        Public Property ItemExpandedShadow As Color
        Public Property MenuBackground As Color
        Public Property MenuBarBackground As Color
        Public Property MenuBorder As Color
        Public Property MenuSide As Color
    End Class

    Public Class Bar
        Inherits ToolStrip

        Private mDockSide As eDockSide
        Public Property EqualButtonSize As Boolean
        Public Property DisplayMoreItemsOnMenu As Boolean
        ''' <summary>
        ''' Only stored: bars stack in a dock site in the order they are docked, whereas DotNetBar
        ''' places them by dock line.
        ''' </summary>
        Public Property DockLine As Integer
        Public ReadOnly Property ColorScheme As New ColorScheme
        Friend Property Manager As DotNetBarManager

        Public Sub New(ByVal text As String)
            MyBase.New(New ToolStripItem() {})
            Me.Text = text
            GripStyle = ToolStripGripStyle.Hidden
            Renderer = New SchemeRenderer(Me)
        End Sub

        Public Property BackgroundImagePosition As eBackgroundImagePosition
            Get
                Return eBackgroundImagePosition.Tile
            End Get
            Set(ByVal value As eBackgroundImagePosition)
                BackgroundImageLayout = ImageLayout.Tile
            End Set
        End Property

        ''' <summary>Setting the side docks the bar into the manager's dock site there.</summary>
        Public Property DockSide As eDockSide
            Get
                Return mDockSide
            End Get
            Set(ByVal value As eDockSide)
                mDockSide = value
                Manager.SiteFor(value).DockBar(Me)
            End Set
        End Property

        ''' <summary>Paints the bar's background image and its items in the colors of its scheme.</summary>
        Private Class SchemeRenderer
            Inherits ToolStripRenderer

            Private ReadOnly mBar As Bar

            Public Sub New(ByVal b As Bar)
                mBar = b
            End Sub

            Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
                If mBar.BackgroundImage Is Nothing Then
                    Using br As New SolidBrush(mBar.ColorScheme.BarBackground)
                        e.Graphics.FillRectangle(br, e.AffectedBounds)
                    End Using
                Else
                    Using br As New TextureBrush(mBar.BackgroundImage)
                        e.Graphics.FillRectangle(br, e.AffectedBounds)
                    End Using
                End If
            End Sub

            Protected Overrides Sub OnRenderButtonBackground(ByVal e As ToolStripItemRenderEventArgs)
                Dim c As Color = Color.Empty
                If e.Item.Pressed Then
                    c = mBar.ColorScheme.ItemPressedBackground
                ElseIf e.Item.Selected Then
                    c = mBar.ColorScheme.ItemHotBackground
                End If
                If Not c.IsEmpty Then
                    Using br As New SolidBrush(c)
                        e.Graphics.FillRectangle(br, New Rectangle(Point.Empty, e.Item.Size))
                    End Using
                End If
            End Sub

            Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
                If e.Item.Pressed Then
                    e.TextColor = mBar.ColorScheme.ItemPressedText
                ElseIf e.Item.Selected Then
                    e.TextColor = mBar.ColorScheme.ItemHotText
                Else
                    e.TextColor = mBar.ColorScheme.ItemText
                End If
                MyBase.OnRenderItemText(e)
            End Sub
        End Class
    End Class

    Public Class BaseItem
        Inherits ToolStripButton

        Public Sub New(ByVal name As String, ByVal text As String)
            MyBase.New(text)
            Me.Name = name
        End Sub
    End Class

    Public Class ButtonItem
        Inherits BaseItem

        ''' <summary>
        ''' Only stored: no separator is drawn before the button, whereas DotNetBar draws one for
        ''' BeginGroup.
        ''' </summary>
        Public Property BeginGroup As Boolean
        Public Property HotTrackingStyle As eHotTrackingStyle
        Public Property Cursor As Cursor = Cursors.Default
        ''' <summary>
        ''' HoverImage and PressedImage are only held, so the button keeps its Image on hover and
        ''' press, whereas DotNetBar shows these images in those states.
        ''' </summary>
        Public Property HoverImage As Image
        Public Property PressedImage As Image

        Public Sub New(ByVal name As String, ByVal text As String)
            MyBase.New(name, text)
        End Sub

        Public Property ButtonStyle As eButtonStyle
            Get
                Return eButtonStyle.ImageAndText
            End Get
            Set(ByVal value As eButtonStyle)
                DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            End Set
        End Property

        Public Property ImagePosition As eImagePosition
            Get
                Return eImagePosition.Top
            End Get
            Set(ByVal value As eImagePosition)
                TextImageRelation = TextImageRelation.ImageAboveText
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            MyBase.OnClick(e)
            Dim b As Bar = TryCast(Owner, Bar)
            If b IsNot Nothing AndAlso b.Manager IsNot Nothing Then b.Manager.OnItemClick(Me)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            MyBase.OnMouseEnter(e)
            If Owner IsNot Nothing Then Owner.Cursor = Cursor
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            MyBase.OnMouseLeave(e)
            If Owner IsNot Nothing Then Owner.Cursor = Cursors.Default
        End Sub
    End Class

    Public Class TabItem
        Inherits Component
    End Class

    ''' <summary>A borderless pop-up shown at its Location without taking the focus.</summary>
    Public Class Balloon
        Inherits Form

        Private WithEvents mCloseTimer As New Timer
        Public Property AutoClose As Boolean
        Public Property AutoCloseTimeOut As Integer
        ''' <summary>
        ''' Both animation settings are only stored: the balloon appears at once, without the
        ''' slide-in that DotNetBar gives it.
        ''' </summary>
        Public Property AlertAnimation As eAlertAnimation
        Public Property AlertAnimationDuration As Integer

        Public Sub New()
            FormBorderStyle = FormBorderStyle.None
            StartPosition = FormStartPosition.Manual
            ShowInTaskbar = False
            TopMost = True
        End Sub

        Public Overloads Sub Show(ByVal balloonFocus As Boolean)
            MyBase.Show()
            If balloonFocus Then Activate()
            If AutoClose Then
                mCloseTimer.Interval = Math.Max(1, AutoCloseTimeOut) * 1000
                mCloseTimer.Start()
            End If
        End Sub

        Private Sub mCloseTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles mCloseTimer.Tick
            ' Under Mono a form does not close while another form is modal and active; the next tick
            ' tries again.
            Close()
            If IsDisposed Then mCloseTimer.Stop()
        End Sub
    End Class

End Namespace
