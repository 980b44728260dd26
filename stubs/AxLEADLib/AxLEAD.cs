// Stand-in for the LEAD imaging ActiveX control's Windows Forms wrapper (AxLEADLib.AxLEAD),
// which is not to be had off Windows. Members are the ones LogoForm uses.
using System.ComponentModel;
using System.Windows.Forms;

namespace AxLEADLib
{
    public class AxLEAD : Control, ISupportInitialize
    {
        public AxHost.State OcxState { get; set; }
        public int Bitmap { get; set; }
        public float BitmapWidth { get; set; }
        public float BitmapHeight { get; set; }
        public float BitmapXRes { get; set; }
        public float BitmapYRes { get; set; }
        public short InfoWidth { get; set; }
        public short InfoHeight { get; set; }
        public short InfoBits { get; set; }
        public short InfoPage { get; set; }
        public short InfoFormat { get; set; }
        public int InfoSizeDisk { get; set; }
        public int InfoSizeMem { get; set; }
        public string InfoCompress { get; set; }
        public bool InfoAnimation { get; set; }
        public short ScaleMode { get; set; }
        public short PaintDither { get; set; }
        public short PaintPalette { get; set; }
        public bool AutoRepaint { get; set; }
        public bool CtlAutoSize { get; set; }
        public bool AutoSetRects { get; set; }
        public short PaintSizeMode { get; set; }
        public short BorderStyle { get; set; }

        public void BeginInit() { }
        public void EndInit() { }
        public short Load(string name, short bits, short page, short pages) { return 0; }
        public short GetFileInfo(string name, short page) { return 0; }
        public short Save(string name, short format, short bits, short quality, short multiPage) { return 0; }
        public short CreateBitmap(float width, float height, short bits) { return 0; }
        public short Fill(uint color) { return 0; }
        public short Combine(float left, float top, float width, float height, int hBitmap, float srcLeft, float srcTop, int flags) { return 0; }
        public short UnlockSupport(short type, string key) { return 0; }
    }
}
