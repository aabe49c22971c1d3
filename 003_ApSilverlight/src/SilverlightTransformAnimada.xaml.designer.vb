Option Strict On
Option Explicit On

Imports System.Windows.Media
Imports System.Windows.Shapes

Namespace ApSilverlight
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SilverlightTransformAnimada
    Inherits System.Windows.Controls.UserControl

    Friend WithEvents LayoutRoot As System.Windows.Controls.Grid
    Friend WithEvents sbRotacionHexagono As System.Windows.Media.Animation.Storyboard
    Friend WithEvents sbPararRotHexagono As System.Windows.Media.Animation.Storyboard
    Friend WithEvents Hexagono As Polygon
    Friend WithEvents transforHexagono As System.Windows.Media.RotateTransform

    Private _contentLoaded As Boolean

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Sub InitializeComponent()
        If _contentLoaded Then
            Return
        End If
        _contentLoaded = True

        'Load the XAML package.
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightTransformAnimada.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), Global.System.Windows.Controls.Grid)
        Me.sbRotacionHexagono = CType(Me.FindName("sbRotacionHexagono"), Global.System.Windows.Media.Animation.Storyboard)
        Me.sbPararRotHexagono = CType(Me.FindName("sbPararRotHexagono"), Global.System.Windows.Media.Animation.Storyboard)
        Me.Hexagono = CType(Me.FindName("Hexagono"), Polygon)
        Me.transforHexagono = CType(Me.FindName("transforHexagono"), Global.System.Windows.Media.RotateTransform)
    End Sub
End Class
End Namespace
