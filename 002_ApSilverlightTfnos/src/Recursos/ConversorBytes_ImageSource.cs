/*
 * Converts between a byte array and a WriteableBitmap for data binding, with the width in the
 * array's first four bytes, the height in the next four, and the pixel data after them. Convert
 * reads that header to size the bitmap, and ConvertBack writes it back in front of the bitmap's
 * bytes.
 */
using System;
using System.Collections.Generic;
using System.Text;
using System.Windows.Data;
using System.Windows.Media.Imaging;

namespace ApSilverlightTfnos.Recursos
{
    public class ConversorBytes_ImageSource : IValueConverter
    {
        #region IValueConverter Members

        object IValueConverter.Convert(object value, Type targetType, object parameter, System.Globalization.CultureInfo culture)
        {
            if (targetType.FullName == "System.Windows.Media.ImageSource") // el objeto de destino es de tipo ImageSource
            {
                if (value == null) return null;

                byte[] bStream = (byte[])value;
                // Each buffer is four bytes, the size of an Int32, so the copies below fill it
                // exactly, in the machine's byte order.
                byte[] bAncho = BitConverter.GetBytes(0);
                byte[] bAlto = BitConverter.GetBytes(0);
                Array.Copy(bStream, 0, bAncho, 0, 4);
                Array.Copy(bStream, 4, bAlto, 0, 4);
                int iAncho = BitConverter.ToInt32(bAncho, 0);
                int iAlto = BitConverter.ToInt32(bAlto, 0);


                // For example, a 20-byte array leaves 12 bytes after the 8-byte header for
                // FromByteArray.
                byte[] bStreamOut = new byte[bStream.Length - 8];
                Array.Copy(bStream, 8, bStreamOut, 0, bStream.Length - 8);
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
                // The eight extra bytes hold the width and height header that Convert reads back.
                byte[] bStream = new byte[bStreamOut.Length + 8];
                byte[] bAncho = BitConverter.GetBytes(wb.PixelWidth);
                byte[] bAlto = BitConverter.GetBytes(wb.PixelHeight);
                Array.Copy(bAncho, 0, bStream, 0, 4);
                Array.Copy(bAlto, 0, bStream, 4, 4);
                bStreamOut.CopyTo(bStream, 8);

                return bStream;
            }
            return null;
        }
        #endregion
    }
}
