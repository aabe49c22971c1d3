Option Strict On
Option Explicit On


Namespace ApSilverlight
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SilverlightVideo
    Inherits System.Windows.Controls.UserControl

    Friend WithEvents LayoutRoot As System.Windows.Controls.Grid
    Friend WithEvents meReproductor As System.Windows.Controls.MediaElement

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
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightVideo.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), Global.System.Windows.Controls.Grid)
        Me.meReproductor = CType(Me.FindName("meReproductor"), Global.System.Windows.Controls.MediaElement)
    End Sub
End Class
End Namespace
