using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Data;
using System.Windows.Media.Imaging;

namespace ApSilverlightTfnos.Recursos
{
    /// <summary>
    /// Binding converter between a byte array holding width (bytes 0-3) and height (bytes 4-7) as
    /// Int32 values, followed by pixel bytes, and a WriteableBitmap.
    /// </summary>
    public class ConversorBytes_ImageSource : IValueConverter
    {
        #region IValueConverter Members

        object IValueConverter.Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            if (targetType.FullName == "System.Windows.Media.ImageSource") // el objeto de destino es de tipo ImageSource
            {
                if (value == null) return null;

                byte[] bStream = (byte[])value;
                // The 4-byte buffers match BitConverter's Int32 size and byte order, so the header
                // reads back as written by ConvertBack.
                byte[] bAncho = BitConverter.GetBytes((int)0);
                byte[] bAlto = BitConverter.GetBytes((int)0);
                Array.Copy((Array)bStream, 0, (Array)bAncho, 0, 4);
                Array.Copy((Array)bStream, 4, (Array)bAlto, 0, 4);
                int iAncho = BitConverter.ToInt32(bAncho, 0);
                int iAlto = BitConverter.ToInt32(bAlto, 0);


                // Pixel data is everything after the 8-byte header; an input shorter than 8 bytes
                // fails here.
                byte[] bStreamOut = new byte[bStream.Length - 8];
                Array.Copy((Array)bStream, 8, (Array)bStreamOut, 0, bStream.Length - 8);
                // The bitmap must be created at the stored size before FromByteArray fills its
                // pixels.
                WriteableBitmap wb = new WriteableBitmap(iAncho, iAlto);
                return wb.FromByteArray(bStreamOut);

            }
            else
                return null;
        }

        object IValueConverter.ConvertBack(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            if (targetType.FullName == "System.Byte[]") // El objeto de destino es de tipo Byte[]
            {
                if (value == null) return null;

                WriteableBitmap wb = value as WriteableBitmap;
                if (wb == null) return null;
                byte[] bStreamOut = wb.ToByteArray();
                // Example: a 2x3 bitmap yields 8 header bytes plus its pixel bytes.
                byte[] bStream = new byte[bStreamOut.Length + 8];
                byte[] bAncho = BitConverter.GetBytes((Int32)wb.PixelWidth);
                byte[] bAlto = BitConverter.GetBytes((Int32)wb.PixelHeight);
                Array.Copy((Array)bAncho, 0, (Array)bStream, 0, 4);
                Array.Copy((Array)bAlto, 0, (Array)bStream, 4, 4);
                bStreamOut.CopyTo(bStream, 8);

                return bStream;
            }
            return null;
        }
        #endregion
    }
}
