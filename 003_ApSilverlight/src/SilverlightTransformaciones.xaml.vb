' Sets the hexagon's render transform to one fixed affine matrix on each mouse click, so repeated
' clicks give the same sheared, scaled and shifted shape rather than adding up.
Imports System.Windows.Controls
Imports System.Windows.Input
Imports System.Windows.Media

Namespace ApSilverlight
Public Class SilverlightTransformaciones
    Inherits UserControl

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Shared cont As Integer = 2
    Private Shared inc As Integer = -15
    Private Shared k As Double = 1
    Private Shared inc_k As Double = -0.2
    Private Shared angulo As Double = 0
    Private Shared inc_a As Double = 30

    Private Sub Mouse_Clicked(sender As Object, e As System.Windows.Input.MouseButtonEventArgs)
        Dim mx As Matrix
        Dim mt As MatrixTransform

        ' Point (x,y) maps to (1.2x-0.8y+80, 0.2x+1.2y-80), so the origin lands at (80,-80).
        mx = New Matrix(1.2, 0.2, -0.8, 1.2, 80, -80)

        mt = New MatrixTransform

        mt.Matrix = mx

        Hexagono.RenderTransform = mt

    End Sub

End Class
End Namespace
