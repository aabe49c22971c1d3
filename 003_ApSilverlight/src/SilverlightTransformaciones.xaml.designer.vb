Option Strict On
Option Explicit On

Imports System.Windows.Shapes
Namespace ApSilverlight
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SilverlightTransformaciones
    Inherits System.Windows.Controls.UserControl

    Friend WithEvents LayoutRoot As System.Windows.Controls.Grid
    Friend WithEvents Hexagono As Polygon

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
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightTransformaciones.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), Global.System.Windows.Controls.Grid)
        Me.Hexagono = CType(Me.FindName("Hexagono"), Polygon)
    End Sub
End Class
End Namespace
