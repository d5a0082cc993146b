' Stand-in for ComponentOne's C1.Win.C1Ribbon, which cannot be had here. The ribbon is drawn with plain
' WinForms controls: each tab is a tab page, each group a captioned box, each item a button, text box or
' label, so that a person can use the main window and the program's handlers get their events.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace C1.Win.C1Ribbon

    ''' <summary>A form that holds a ribbon.</summary>
    Public Class C1RibbonForm
        Inherits Form
    End Class

    ''' <summary>The ribbon: a strip of tabs docked at the top of its form; the application menu is its first tab.</summary>
    Public Class C1Ribbon
        Inherits TabControl

        Public ReadOnly Property Tabs As New RibbonTabCollection(Me)
        Private _applicationMenu As RibbonApplicationMenu

        Public Sub New()
            Dock = DockStyle.Top
            Height = 130
        End Sub

        Public Property ApplicationMenuHolder As RibbonApplicationMenu
            Get
                Return _applicationMenu
            End Get
            Set(ByVal value As RibbonApplicationMenu)
                _applicationMenu = value
                TabPages.Insert(0, value)
            End Set
        End Property

        Public Property ConfigToolBarHolder As RibbonConfigToolBar
        Public Property QatHolder As RibbonQat

        ''' <summary>Shows or hides a tab, keeping the declared order of the tabs.</summary>
        Friend Sub ShowTab(ByVal tab As RibbonTab, ByVal show As Boolean)
            If Not show Then
                TabPages.Remove(tab)
            ElseIf Not TabPages.Contains(tab) Then
                Dim index = If(_applicationMenu Is Nothing, 0, 1)
                For Each other In Tabs
                    If other Is tab Then Exit For
                    If TabPages.Contains(other) Then index += 1
                Next
                TabPages.Insert(index, tab)
            End If
            ' Mono's TabControl then shows no page, or another one, until a tab is selected again: the marked tab's
            ' page alone is shown.
            For Each page As TabPage In TabPages
                CType(page, Control).Visible = page Is SelectedTab
            Next
        End Sub
    End Class

    Public Class RibbonTabCollection
        Inherits Collection(Of RibbonTab)
        Private ReadOnly _ribbon As C1Ribbon

        Friend Sub New(ByVal ribbon As C1Ribbon)
            _ribbon = ribbon
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As RibbonTab)
            MyBase.InsertItem(index, item)
            item.Ribbon = _ribbon
            _ribbon.ShowTab(item, True)
        End Sub
    End Class

    ''' <summary>A ribbon tab: a tab page whose groups stand side by side.</summary>
    Public Class RibbonTab
        Inherits TabPage

        Friend Ribbon As C1Ribbon
        Private ReadOnly _panel As New FlowLayoutPanel With {.Dock = DockStyle.Fill, .WrapContents = False, .AutoScroll = True}
        Public ReadOnly Property Groups As New RibbonItemCollection(_panel.Controls)

        Public Sub New()
            Controls.Add(_panel)
        End Sub

        ''' <summary>A hidden tab leaves the strip; shown again, it takes its place back.</summary>
        Public Shadows Property Visible As Boolean
            Get
                Return Ribbon Is Nothing OrElse Ribbon.TabPages.Contains(Me)
            End Get
            Set(ByVal value As Boolean)
                If Ribbon IsNot Nothing Then Ribbon.ShowTab(Me, value)
            End Set
        End Property
    End Class

    ''' <summary>The application menu: its items are shown on a tab of their own.</summary>
    Public Class RibbonApplicationMenu
        Inherits RibbonTab

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
            Get
                Return Groups
            End Get
        End Property
    End Class

    ''' <summary>Items added to a tab, a group or a menu are placed in its panel in order.</summary>
    Public Class RibbonItemCollection
        Private ReadOnly _controls As Control.ControlCollection

        Friend Sub New(ByVal controls As Control.ControlCollection)
            _controls = controls
        End Sub

        Public Sub Add(ByVal item As Control)
            _controls.Add(item)
        End Sub
    End Class

    ''' <summary>A captioned group of items.</summary>
    Public Class RibbonGroup
        Inherits GroupBox

        Private ReadOnly _panel As New FlowLayoutPanel With {.Location = New Point(3, 16), .WrapContents = False, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        Public ReadOnly Property Items As New RibbonItemCollection(_panel.Controls)

        Public Sub New()
            AutoSize = True
            AutoSizeMode = AutoSizeMode.GrowAndShrink
            Controls.Add(_panel)
        End Sub
    End Class

    Public Class RibbonButton
        Inherits Button

        Public Sub New()
            AutoSize = True
            Height = 40
        End Sub
    End Class

    Public Class RibbonTextBox
        Inherits TextBox

        Public Sub New()
            Width = 60
        End Sub
    End Class

    Public Class RibbonLabel
        Inherits Label

        Public Sub New()
            AutoSize = True
            TextAlign = ContentAlignment.MiddleLeft
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits Label

        Public Sub New()
            BorderStyle = BorderStyle.Fixed3D
            Width = 2
            Height = 40
        End Sub
    End Class

    ''' <summary>The quick-access toolbar; this program puts nothing on it.</summary>
    Public Class RibbonQat
        Inherits System.ComponentModel.Component
    End Class

    ''' <summary>The ribbon's configuration toolbar; this program puts nothing on it.</summary>
    Public Class RibbonConfigToolBar
        Inherits System.ComponentModel.Component
    End Class

End Namespace
