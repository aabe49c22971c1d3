Option Strict On
Option Explicit On


Namespace ApSilverlight
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SilverlightTabControl
    Inherits System.Windows.Controls.UserControl

    Friend WithEvents LayoutRoot As System.Windows.Controls.Grid
    Friend WithEvents tabControl1 As System.Windows.Controls.TabControl
    Friend WithEvents tabItem1 As System.Windows.Controls.TabItem
    Friend WithEvents cb1 As System.Windows.Controls.CheckBox
    Friend WithEvents cb2 As System.Windows.Controls.CheckBox
    Friend WithEvents cb3 As System.Windows.Controls.CheckBox
    Friend WithEvents bt1 As System.Windows.Controls.Button
    Friend WithEvents cb4 As System.Windows.Controls.CheckBox
    Friend WithEvents cb5 As System.Windows.Controls.CheckBox
    Friend WithEvents cb6 As System.Windows.Controls.CheckBox
    Friend WithEvents bt2 As System.Windows.Controls.Button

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
        Global.System.Windows.Application.LoadComponent(Me, New Global.System.Uri("/ApSilverlight;component/Paginas/SilverlightTabControl.xaml", Global.System.UriKind.Relative))
        Me.LayoutRoot = CType(Me.FindName("LayoutRoot"), Global.System.Windows.Controls.Grid)
        Me.tabControl1 = CType(Me.FindName("tabControl1"), Global.System.Windows.Controls.TabControl)
        Me.tabItem1 = CType(Me.FindName("tabItem1"), Global.System.Windows.Controls.TabItem)
        Me.cb1 = CType(Me.FindName("cb1"), Global.System.Windows.Controls.CheckBox)
        Me.cb2 = CType(Me.FindName("cb2"), Global.System.Windows.Controls.CheckBox)
        Me.cb3 = CType(Me.FindName("cb3"), Global.System.Windows.Controls.CheckBox)
        Me.bt1 = CType(Me.FindName("bt1"), Global.System.Windows.Controls.Button)
        Me.cb4 = CType(Me.FindName("cb4"), Global.System.Windows.Controls.CheckBox)
        Me.cb5 = CType(Me.FindName("cb5"), Global.System.Windows.Controls.CheckBox)
        Me.cb6 = CType(Me.FindName("cb6"), Global.System.Windows.Controls.CheckBox)
        Me.bt2 = CType(Me.FindName("bt2"), Global.System.Windows.Controls.Button)
    End Sub
End Class
End Namespace
