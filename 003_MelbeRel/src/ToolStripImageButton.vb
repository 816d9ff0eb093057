''' <summary>
''' Toolstrip button that swaps its Image among the public image fields as the mouse enters, leaves
''' or presses.
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Public Class ToolStripImageButton
    Inherits System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' These fields stay Nothing until a caller sets them, and assigning Nothing leaves the button
    ''' with no image.
    ''' </summary>
    Public NormalImage As Image
    Public HoverImage As Image
    Public DownImage As Image
    Public DisabledImage As Image

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Component overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

    End Sub

    ''' <summary>
    ''' Only a left press shows DownImage. No handler restores the image on release, so it changes
    ''' again only on MouseEnter or MouseLeave.
    ''' </summary>
    Private Sub ToolStripImageButton_Mousedown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Image = DownImage
        End If
    End Sub

    Private Sub ToolStripImageButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        Me.Image = HoverImage
    End Sub

    Private Sub ToolStripImageButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        Me.Image = NormalImage
    End Sub

End Class

''' <summary>
''' Renderer whose border override paints nothing, so a toolstrip using it is drawn without a
''' border.
''' </summary>
Public Class TransparentToolStripRenderer
    Inherits ToolStripRenderer

    ''' <summary>
    ''' Leaving out the base call is what suppresses the border.
    ''' </summary>
    Protected Overrides Sub OnRenderToolStripBorder(ByVal e As System.Windows.Forms.ToolStripRenderEventArgs)
        ' don't paint the border
    End Sub

End Class
