/*
 * Code-behind that, on a mouse click, replaces the hexagon's render transform with one fixed
 * affine matrix, so later clicks give the same result.
 */
using System.Windows;
using System.Windows.Controls;
using System.Windows.Ink;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Animation;

namespace ApSilverlight.Paginas
{
    public partial class SilverlightTransformaciones : UserControl
    {
        public SilverlightTransformaciones()
        {
            InitializeComponent();
        }

        private static int cont = 2;
        private static int inc = -15;
        private static double k = 1;
        private static double inc_k = -0.2;
        private static double angulo = 0;
        private static double inc_a = 30;
        private void Mouse_Clicked(object sender, MouseButtonEventArgs e)
        {
            // The arguments are M11, M12, M21, M22, OffsetX and OffsetY, so a point (x, y) maps to
            // (1.2x - 0.8y + 80, 0.2x + 1.2y - 80); for example, (10, 0) becomes (92, -78).
            Matrix matriz = new Matrix(1.2, 0.2, -0.8, 1.2, 80, -80);
            MatrixTransform transMatriz = new MatrixTransform();
            transMatriz.Matrix = matriz;
            Hexagono.RenderTransform = transMatriz;
        }
    }
}
