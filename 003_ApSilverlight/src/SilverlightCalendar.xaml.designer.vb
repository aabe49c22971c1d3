Namespace ApSilverlight
    
    <Microsoft.VisualBasic.CompilerServices.DesignerGeneratedAttribute()> _
    Partial Public Class SilverlightCalendar
        Inherits System.Windows.Controls.UserControl
        
        Friend WithEvents LayoutRoot As System.Windows.Controls.StackPanel
        
        Friend WithEvents calendario As System.Windows.Controls.Calendar
        
        Friend WithEvents recolectorFechas As System.Windows.Controls.DatePicker
        
        Friend WithEvents btxFecha As System.Windows.Controls.TextBlock
        
        Private _contentLoaded As Boolean
        
        '''<summary>
        '''InitializeComponent
        '''</summary>
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub InitializeComponent()
            If _contentLoaded Then
                Return
            End If
            _contentLoaded = true
            System.Windows.Application.LoadComponent(Me, New System.Uri("/ApSilverlight;component/Paginas/SilverlightCalendar.xaml", System.UriKind.Relative)
                 )
            Me.LayoutRoot = CType(Me.FindName("LayoutRoot"),System.Windows.Controls.StackPanel)
            Me.calendario = CType(Me.FindName("calendario"),System.Windows.Controls.Calendar)
            Me.recolectorFechas = CType(Me.FindName("recolectorFechas"),System.Windows.Controls.DatePicker)
            Me.btxFecha = CType(Me.FindName("btxFecha"),System.Windows.Controls.TextBlock)
        End Sub
    End Class
End Namespace
