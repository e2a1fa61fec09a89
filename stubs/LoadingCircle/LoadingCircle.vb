' STAND-IN for the third-party MRG.Controls.UI.LoadingCircle busy indicator, which NuGet doesn't
' serve: a plain Control with the members that the main form's designer sets.

Namespace MRG.Controls.UI

    ''' <summary>
    ''' While Active, draws NumberSpoke spokes of SpokeThickness between the two radii in Color,
    ''' the brightest one turning on every RotationSpeed ms; inactive, it draws nothing.
    ''' </summary>
    Public Class LoadingCircle
        Inherits Control

        Private WithEvents oTimer As New Timer With {.Interval = 100}
        Private iTurn As Integer

        Public Property Color As Color = Color.DarkGray
        Public Property InnerCircleRadius As Integer = 8
        Public Property OuterCircleRadius As Integer = 10
        Public Property NumberSpoke As Integer = 10
        Public Property SpokeThickness As Integer = 4

        Public Property RotationSpeed As Integer
            Get
                Return oTimer.Interval
            End Get
            Set(ByVal value As Integer)
                oTimer.Interval = value
            End Set
        End Property

        Public Property Active As Boolean
            Get
                Return oTimer.Enabled
            End Get
            Set(ByVal value As Boolean)
                oTimer.Enabled = value
                Invalidate()
            End Set
        End Property

        Private Sub oTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles oTimer.Tick
            iTurn = (iTurn + 1) Mod NumberSpoke
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not Active Then Return
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            For i As Integer = 0 To NumberSpoke - 1
                Dim dAngle As Double = 2 * Math.PI * i / NumberSpoke
                Dim iAlpha As Integer = 255 * (((i + NumberSpoke - iTurn) Mod NumberSpoke) + 1) \ NumberSpoke
                Using oPen As New Pen(Color.FromArgb(iAlpha, Color), SpokeThickness)
                    oPen.StartCap = Drawing2D.LineCap.Round
                    oPen.EndCap = Drawing2D.LineCap.Round
                    e.Graphics.DrawLine(oPen,
                        CSng(Width / 2 + InnerCircleRadius * Math.Cos(dAngle)), CSng(Height / 2 + InnerCircleRadius * Math.Sin(dAngle)),
                        CSng(Width / 2 + OuterCircleRadius * Math.Cos(dAngle)), CSng(Height / 2 + OuterCircleRadius * Math.Sin(dAngle)))
                End Using
            Next
        End Sub
    End Class

End Namespace
