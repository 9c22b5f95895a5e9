' Stand-in for QSS.Components.Windows.Forms.Line, the separator control of the two dialogs; not
' the real component. It draws a horizontal line across its width, sunken when Draw3D is set.
Public Class Line
    Inherits Global.System.Windows.Forms.Control

    Private _draw3D As Boolean

    Public Property Draw3D() As Boolean
        Get
            Return _draw3D
        End Get
        Set(ByVal value As Boolean)
            _draw3D = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As Global.System.Windows.Forms.PaintEventArgs)
        e.Graphics.DrawLine(Global.System.Drawing.SystemPens.ControlDark, 0, 0, Width, 0)
        If Draw3D Then e.Graphics.DrawLine(Global.System.Drawing.SystemPens.ControlLightLight, 0, 1, Width, 1)
        MyBase.OnPaint(e)
    End Sub
End Class
