// Stand-in for the ThoughtWorks.QRCode library (not served by any registry): the encoder the
// program calls, handing the work on to the QRCoder package.
using System.Drawing;
using QRCoder;

namespace ThoughtWorks.QRCode.Codec
{
    public class QRCodeEncoder
    {
        public enum ENCODE_MODE { BYTE }
        public enum ERROR_CORRECTION { L, M, Q, H }

        public ENCODE_MODE QRCodeEncodeMode { get; set; }
        public int QRCodeScale { get; set; } = 4;
        // 0 lets the size follow the text.
        public int QRCodeVersion { get; set; }
        public ERROR_CORRECTION QRCodeErrorCorrect { get; set; } = ERROR_CORRECTION.M;

        // The QR code of the text, QRCodeScale pixels per module.
        public Bitmap Encode(string content)
        {
            QRCodeGenerator.ECCLevel level = (QRCodeGenerator.ECCLevel)QRCodeErrorCorrect;
            using (QRCodeGenerator generator = new QRCodeGenerator())
            {
                QRCodeData data;
                try
                {
                    data = generator.CreateQrCode(content, level, false, false, QRCodeGenerator.EciMode.Default, QRCodeVersion > 0 ? QRCodeVersion : -1);
                }
                catch (QRCoder.Exceptions.DataTooLongException)
                {
                    // The text does not fit the version asked for: the smallest that holds it.
                    data = generator.CreateQrCode(content, level);
                }
                using (data)
                using (QRCoder.QRCode code = new QRCoder.QRCode(data))
                    return code.GetGraphic(QRCodeScale);
            }
        }
    }
}
