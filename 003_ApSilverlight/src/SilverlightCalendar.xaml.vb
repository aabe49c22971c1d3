' Mirrors a date choice from either a calendar or a date picker into one text box, so whichever
' control changed last sets the shown text.
Imports System.Windows
Imports System.Windows.Controls
Imports System.Windows.Ink
Imports System.Windows.Media.Animation

Namespace ApSilverlight
Partial Public Class SilverlightCalendar

    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub calendario_SelectedDatesChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

        ' SelectedDate is nullable, so clearing the selection leaves the box with no date text;
        ' otherwise it uses the current culture's date format.
        btxFecha.Text = calendario.SelectedDate.ToString()

    End Sub

    Private Sub recolectorFechas_SelectedDateChanged(ByVal sender As Object, ByVal e As SelectionChangedEventArgs)

        btxFecha.Text = recolectorFechas.SelectedDate.ToString()

    End Sub
End Class
End Namespace
