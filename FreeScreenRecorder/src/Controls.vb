Imports System.ComponentModel
Imports System.IO

''' <summary>
''' The frame of the program's borderless windows: a title bar with help, minimise and close
''' buttons over ContainerPanel, which holds the window's content. Dragging the title bar moves
''' ContainForm.
''' </summary>
Public Class WindowFrame
    Inherits UserControl

    Public Event eventHelp()
    ''' <summary>Raised by the close button, before ContainForm is closed or hidden.</summary>
    Public Event eventClose()

    <DesignerSerializationVisibility(DesignerSerializationVisibility.Content)>
    Public ReadOnly Property ContainerPanel As New Panel
    Public Property ContainForm As Form
    Public Property ContainFormCanClose As Boolean = True
    Public Property ContainFormCanMove As Boolean = True
    Public Property ContainFormHideInsteadOfClose As Boolean = False

    Private ReadOnly titleBar As New Panel With {.Dock = DockStyle.Top, .Height = 24, .BackColor = Color.FromArgb(45, 95, 160)}
    Private ReadOnly titleLabel As New Label With {.Dock = DockStyle.Fill, .ForeColor = Color.White, .TextAlign = ContentAlignment.MiddleLeft, .Padding = New Padding(6, 0, 0, 0)}
    Private ReadOnly btnHelp As Button = TitleButton("?")
    Private ReadOnly btnMinimize As Button = TitleButton("_")
    Private ReadOnly btnClose As Button = TitleButton("X")
    Private dragStart As Point

    Public Sub New()
        titleBar.Controls.Add(titleLabel)
        titleBar.Controls.Add(btnHelp)
        titleBar.Controls.Add(btnMinimize)
        titleBar.Controls.Add(btnClose)
        ' The panel docked to fill goes in first, so that the title bar takes the top first.
        Controls.Add(ContainerPanel)
        Controls.Add(titleBar)
        AddHandler btnHelp.Click, Sub() RaiseEvent eventHelp()
        AddHandler btnMinimize.Click, Sub() If ContainForm IsNot Nothing Then ContainForm.WindowState = FormWindowState.Minimized
        AddHandler btnClose.Click, AddressOf CloseClick
        AddHandler titleLabel.MouseDown, Sub(s, e) dragStart = e.Location
        AddHandler titleLabel.MouseMove, AddressOf TitleMouseMove
    End Sub

    Private Shared Function TitleButton(ByVal caption As String) As Button
        Dim b As New Button With {.Text = caption, .Dock = DockStyle.Right, .Width = 28, .FlatStyle = FlatStyle.Flat, .ForeColor = Color.White, .TabStop = False}
        b.FlatAppearance.BorderSize = 0
        Return b
    End Function

    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)>
    Public Overrides Property Text As String
        Get
            Return titleLabel.Text
        End Get
        Set(ByVal value As String)
            titleLabel.Text = value
        End Set
    End Property

    Public Property HelpBox As Boolean
        Get
            Return btnHelp.Visible
        End Get
        Set(ByVal value As Boolean)
            btnHelp.Visible = value
        End Set
    End Property

    Public Property MinimizeBox As Boolean
        Get
            Return btnMinimize.Visible
        End Get
        Set(ByVal value As Boolean)
            btnMinimize.Visible = value
        End Set
    End Property

    Private Sub CloseClick(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent eventClose()
        If ContainForm Is Nothing OrElse Not ContainFormCanClose Then Return
        If ContainFormHideInsteadOfClose Then
            ContainForm.Hide()
        Else
            ContainForm.Close()
        End If
    End Sub

    Private Sub TitleMouseMove(ByVal sender As Object, ByVal e As MouseEventArgs)
        If e.Button <> MouseButtons.Left OrElse ContainForm Is Nothing OrElse Not ContainFormCanMove Then Return
        ContainForm.Location += New Size(e.X - dragStart.X, e.Y - dragStart.Y)
    End Sub
End Class

''' <summary>A panel that draws a 3D line on the side set by Border3DSide.</summary>
Public Class myPanel
    Inherits Panel

    Private _border3DSide As Border3DSide = 0

    Public Property Border3DSide As Border3DSide
        Get
            Return _border3DSide
        End Get
        Set(ByVal value As Border3DSide)
            _border3DSide = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If _border3DSide <> 0 Then ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.Etched, _border3DSide)
    End Sub

    Protected Overrides Sub OnResize(ByVal eventargs As EventArgs)
        MyBase.OnResize(eventargs)
        Invalidate()
    End Sub
End Class

''' <summary>The list of recordings.</summary>
Public Class lv
    Inherits ListView

    Public Sub New()
        DoubleBuffered = True
    End Sub
End Class

''' <summary>A recording in the list: its name, duration and size.</summary>
Public Class lvItem
    Inherits ListViewItem

    Public ReadOnly Property Info As RecordList.listInfo

    Public Sub New(ByVal li As RecordList.listInfo)
        _Info = li
        Refresh()
    End Sub

    ''' <summary>Shows the file's name, duration (hh:mm:ss) and size again.</summary>
    Public Sub Refresh()
        SubItems.Clear()
        Text = Path.GetFileName(Info.file)
        ToolTipText = Info.file
        SubItems.Add(Tools.FormatTimeFromSecondsToHHMMSS(Info.duration))
        SubItems.Add(String.Format("{0:0.00} MB", Info.size / 1048576))
    End Sub
End Class

''' <summary>A list box whose items can be redrawn one at a time after they change.</summary>
Public Class RefreshingListBox
    Inherits ListBox

    Public Sub RefreshItemByIndex(ByVal index As Integer)
        RefreshItem(index)
    End Sub
End Class
