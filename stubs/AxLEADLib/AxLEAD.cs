// Stand-in for the LEAD imaging ActiveX control's Windows Forms wrapper (AxLEADLib.AxLEAD), which is
// not to be had off Windows: a managed control doing LogoForm's imaging work with System.Drawing.
// Members are the ones LogoForm uses.
// - Bitmap is a handle: > 0 while an image is held, 0 for none; setting 0 frees it. Handles live in a
//   process-wide table, so one control's handle serves as another's Combine source.
// - Failures are thrown as COMException(message, 0x800A0000 | n), n a LEADLib.ErrorConstants code,
//   so VB's Err.Number gives n (LogoForm.LEAD_ERROR).
// - UnlockSupport accepts no key. LogoForm asks for support type 1, the toolkit's GIF LZW support;
//   it stays locked, so saving a GIF reports ERROR_LZW_LOCKED. Reading GIF files is not locked here.
// - 1/4/8-bit BMP and 8-bit PNG are reduced by hand: exact palette when the image has few enough
//   colours, else black/white (1), the 16 VGA colours (4) or 3-3-2 levels (8), nearest colour.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Drawing.Imaging;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using LEADLib;

namespace AxLEADLib
{
    /// <summary>
    /// Each control holds at most one image, kept in the static bitmaps table under a handle that
    /// Use assigns and frees. Load, CreateBitmap, Combine and the Bitmap setter replace that image
    /// through Use. Fill changes it in place and calls Invalidate, so OnPaint redraws it.
    /// GetFileInfo fills the Info properties without touching the image. Save encodes the image,
    /// with BMP files built byte by byte in Bmp from the palette Reduce makes. Fill, Combine and
    /// Save throw through Fail when no image is held.
    /// </summary>
    public class AxLEAD : Control, ISupportInitialize
    {
        const short FILE_GIF = 2, FILE_BMP = 6, FILE_JFIF = 10, FILE_PNG = 75;
        const int CB_DST_0 = 0x20, CB_OP_ADD = 0x300;
        static readonly Dictionary<int, Bitmap> bitmaps = new Dictionary<int, Bitmap>();
        static int lastHandle;
        int handle;

        public AxHost.State OcxState { get; set; }
        public short ScaleMode { get; set; }
        public short PaintDither { get; set; }
        public short PaintPalette { get; set; }
        public bool AutoRepaint { get; set; }
        public bool CtlAutoSize { get; set; }
        public bool AutoSetRects { get; set; }
        /// <summary>
        /// PaintSizeMode is only stored in this stub. OnPaint always stretches the image over the
        /// client rectangle, whereas the LEAD control uses this mode to size the painted image.
        /// </summary>
        public short PaintSizeMode { get; set; }
        public short BorderStyle { get; set; } = 1;

        public short InfoWidth { get; private set; }
        public short InfoHeight { get; private set; }
        public short InfoBits { get; private set; }
        public short InfoPage { get; private set; }
        public short InfoFormat { get; private set; }
        public int InfoSizeDisk { get; private set; }
        public int InfoSizeMem { get; private set; }
        public string InfoCompress { get; private set; }
        public bool InfoAnimation { get; private set; }

        Bitmap Image => handle != 0 ? bitmaps[handle] : null;
        public float BitmapWidth => Image?.Width ?? 0;
        public float BitmapHeight => Image?.Height ?? 0;
        public float BitmapXRes => Image?.HorizontalResolution ?? 0;
        public float BitmapYRes => Image?.VerticalResolution ?? 0;

        public int Bitmap
        {
            get { return handle; }
            set { Use(value != 0 ? new Bitmap(Held(value)) : null); }
        }

        public void BeginInit() { }
        public void EndInit() { }
        public void UnlockSupport(short type, string key) { }

        static Exception Fail(ErrorConstants code, string what)
        {
            return new COMException(what + " (" + code + ")", unchecked((int)0x800A0000) | (int)code);
        }

        static Bitmap Held(int h)
        {
            Bitmap b;
            if (!bitmaps.TryGetValue(h, out b)) throw Fail(ErrorConstants.ERROR_NO_BITMAP, "no bitmap " + h);
            return b;
        }

        // Replaces the held image (Nothing frees it) and repaints.
        void Use(Bitmap b)
        {
            if (handle != 0) { bitmaps[handle].Dispose(); bitmaps.Remove(handle); handle = 0; }
            if (b != null) { handle = ++lastHandle; bitmaps[handle] = b; }
            Invalidate();
        }

        static System.Drawing.Image Decode(string name, out byte[] data)
        {
            try { data = File.ReadAllBytes(name); }
            catch (FileNotFoundException) { throw Fail(ErrorConstants.ERROR_FILENOTFOUND, name); }
            catch (DirectoryNotFoundException) { throw Fail(ErrorConstants.ERROR_FILENOTFOUND, name); }
            catch (Exception) { throw Fail(ErrorConstants.ERROR_FILE_OPEN, name); }
            try { return System.Drawing.Image.FromStream(new MemoryStream(data)); }
            catch (Exception) { throw Fail(ErrorConstants.ERROR_FILE_FORMAT, name); }
        }

        public short Load(string name, short bits, short page, short pages)
        {
            // The bits, page and pages arguments are ignored here. The image keeps whatever pixel
            // format new Bitmap gives it, where the LEAD control converts the image to the
            // requested bits per pixel.
            byte[] data;
            using (var img = Decode(name, out data)) Use(new Bitmap(img));
            return 0;
        }

        public short GetFileInfo(string name, short page)
        {
            byte[] d;
            using (var img = Decode(name, out d))
            {
                if (d[0] == 'B' && d[1] == 'M') InfoFormat = FILE_BMP;
                else if (d[0] == 0xFF && d[1] == 0xD8) InfoFormat = FILE_JFIF;
                else if (d[0] == 0x89 && d[1] == 'P') InfoFormat = FILE_PNG;
                else if (d[0] == 'G' && d[1] == 'I') InfoFormat = FILE_GIF;
                else throw Fail(ErrorConstants.ERROR_FILE_FORMAT, name);
                InfoWidth = (short)img.Width;
                InfoHeight = (short)img.Height;
                InfoBits = (short)System.Drawing.Image.GetPixelFormatSize(img.PixelFormat);
                // The page argument is ignored and InfoPage is always 1, where the LEAD control
                // reports on the page that was asked for.
                InfoPage = 1;
                InfoSizeDisk = d.Length;
                InfoSizeMem = (img.Width * InfoBits + 31) / 32 * 4 * img.Height;
                InfoCompress = InfoFormat == FILE_JFIF ? (Progressive(d) ? "Progressive JPEG" : "JPEG") : "";
                InfoAnimation = InfoFormat == FILE_GIF && img.GetFrameCount(new FrameDimension(img.FrameDimensionsList[0])) > 1;
            }
            return 0;
        }

        // True when the first start-of-frame marker of the JPEG is SOF2 (progressive).
        static bool Progressive(byte[] d)
        {
            for (int i = 2; i + 3 < d.Length && d[i] == 0xFF; i += 2 + (d[i + 2] << 8 | d[i + 3]))
                if (d[i + 1] >= 0xC0 && d[i + 1] <= 0xC3) return d[i + 1] == 0xC2;
            return false;
        }

        public short CreateBitmap(float width, float height, short bits)
        {
            // The bits argument is ignored, so the image is always 24-bit, where the LEAD control
            // creates it at the given bits per pixel.
            Use(new Bitmap((int)width, (int)height, PixelFormat.Format24bppRgb));
            return 0;
        }

        public short Fill(uint color)
        {
            if (Image == null) throw Fail(ErrorConstants.ERROR_NO_BITMAP, "Fill");
            using (var g = Graphics.FromImage(Image)) g.Clear(Color.FromArgb((int)(color & 0xFF), (int)(color >> 8 & 0xFF), (int)(color >> 16 & 0xFF)));
            Invalidate();
            return 0;
        }

        // Destination rectangle (left, top, width, height) = destination (CB_DST_0: taken as 0) plus
        // the source from (srcLeft, srcTop), per channel, capped at 255.
        public short Combine(float left, float top, float width, float height, int hBitmap, float srcLeft, float srcTop, int flags)
        {
            if (Image == null) throw Fail(ErrorConstants.ERROR_NO_BITMAP, "Combine");
            // Only the add operation is supported. Every other Combine operation that the LEAD
            // control offers is reported here as ERROR_FEATURE_NOT_SUPPORTED.
            if ((flags & 0xF00) != CB_OP_ADD) throw Fail(ErrorConstants.ERROR_FEATURE_NOT_SUPPORTED, "Combine flags " + flags);
            int[] src = Pixels(Held(hBitmap)), dst = Pixels(Image);
            int sw = Held(hBitmap).Width, sh = Held(hBitmap).Height, dw = Image.Width, dh = Image.Height;
            int x0 = (int)left, y0 = (int)top, sx0 = (int)srcLeft, sy0 = (int)srcTop;
            for (int y = 0; y < (int)height && y0 + y < dh && sy0 + y < sh; y++)
                for (int x = 0; x < (int)width && x0 + x < dw && sx0 + x < sw; x++)
                {
                    int s = src[(sy0 + y) * sw + sx0 + x], i = (y0 + y) * dw + x0 + x, t = (flags & 0x30) == CB_DST_0 ? 0 : dst[i], r = 0;
                    for (int sh8 = 0; sh8 < 24; sh8 += 8)
                        r |= Math.Min(255, (s >> sh8 & 255) + (t >> sh8 & 255)) << sh8;
                    dst[i] = r;
                }
            Use(FromPixels(dst, dw, dh, PixelFormat.Format24bppRgb));
            return 0;
        }

        // 0xAARRGGBB per pixel, rows top-down.
        static int[] Pixels(Bitmap b)
        {
            var px = new int[b.Width * b.Height];
            var d = b.LockBits(new Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadOnly, PixelFormat.Format32bppArgb);
            for (int y = 0; y < b.Height; y++) Marshal.Copy(d.Scan0 + y * d.Stride, px, y * b.Width, b.Width);
            b.UnlockBits(d);
            return px;
        }

        static Bitmap FromPixels(int[] px, int w, int h, PixelFormat format)
        {
            var b = new Bitmap(w, h, format);
            var d = b.LockBits(new Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format32bppArgb);
            for (int y = 0; y < h; y++) Marshal.Copy(px, y * w, d.Scan0 + y * d.Stride, w);
            b.UnlockBits(d);
            return b;
        }

        // Files go through managed streams, so MONO_IOMAP's path mapping applies to them too.
        public short Save(string name, short format, short bits, short quality, short multiPage)
        {
            // The multiPage argument is ignored. Only BMP at 1, 4, 8 or 24 bits, JPEG at 24 bits
            // and PNG at 8 or 24 bits are written. GIF gives ERROR_LZW_LOCKED, and every other
            // format the LEAD control can save gives ERROR_BITPERPIXEL.
            if (Image == null) throw Fail(ErrorConstants.ERROR_NO_BITMAP, "Save");
            int w = Image.Width, h = Image.Height;
            int[] px = Pixels(Image);
            for (int i = 0; i < px.Length; i++) px[i] |= unchecked((int)0xFF000000); // alpha is dropped
            try
            {
                if (format == FILE_BMP && (bits == 1 || bits == 4 || bits == 8 || bits == 24))
                    File.WriteAllBytes(name, Bmp(px, w, h, bits));
                else if (format == FILE_JFIF && bits == 24)
                {
                    var enc = Array.Find(ImageCodecInfo.GetImageEncoders(), e => e.FormatID == ImageFormat.Jpeg.Guid);
                    var ep = new EncoderParameters(1);
                    // LEAD's quality factor: 2 is the finest, higher compresses more.
                    ep.Param[0] = new EncoderParameter(System.Drawing.Imaging.Encoder.Quality, (long)Math.Max(1, 102 - quality));
                    using (var b = FromPixels(px, w, h, PixelFormat.Format24bppRgb)) using (var f = File.Create(name)) b.Save(f, enc, ep);
                }
                else if (format == FILE_PNG && bits == 24)
                    using (var b = FromPixels(px, w, h, PixelFormat.Format24bppRgb)) using (var f = File.Create(name)) b.Save(f, ImageFormat.Png);
                else if (format == FILE_PNG && bits == 8)
                    using (var b = Indexed(px, w, h)) using (var f = File.Create(name)) b.Save(f, ImageFormat.Png);
                else if (format == FILE_GIF)
                    throw Fail(ErrorConstants.ERROR_LZW_LOCKED, "GIF LZW support is locked");
                else
                    throw Fail(ErrorConstants.ERROR_BITPERPIXEL, "format " + format + ", " + bits + " bits");
            }
            catch (COMException) { throw; }
            catch (Exception) { throw Fail(ErrorConstants.ERROR_FILE_WRITE, name); }
            return 0;
        }

        // Palette (0xRRGGBB) and per-pixel index for a reduction to 2^bits colours.
        static int[] Reduce(int[] px, int bits, out byte[] index)
        {
            int max = 1 << bits;
            var map = new Dictionary<int, int>();
            var pal = new List<int>();
            foreach (int p in px)
                if (!map.ContainsKey(p & 0xFFFFFF) && map.Count <= max) { map[p & 0xFFFFFF] = pal.Count; pal.Add(p & 0xFFFFFF); }
            if (map.Count > max)
            {
                map.Clear(); pal.Clear();
                if (bits == 1) pal.AddRange(new[] { 0, 0xFFFFFF });
                else if (bits == 4)
                    pal.AddRange(new[] { 0, 0x800000, 0x008000, 0x808000, 0x000080, 0x800080, 0x008080, 0xC0C0C0,
                                         0x808080, 0xFF0000, 0x00FF00, 0xFFFF00, 0x0000FF, 0xFF00FF, 0x00FFFF, 0xFFFFFF });
                else
                    for (int i = 0; i < 256; i++) pal.Add((i >> 5) * 255 / 7 << 16 | (i >> 2 & 7) * 255 / 7 << 8 | (i & 3) * 255 / 3);
            }
            index = new byte[px.Length];
            for (int i = 0; i < px.Length; i++)
            {
                int c = px[i] & 0xFFFFFF, k;
                if (!map.TryGetValue(c, out k))
                {
                    long best = long.MaxValue;
                    for (int j = 0; j < pal.Count; j++)
                    {
                        long dr = (c >> 16) - (pal[j] >> 16), dg = (c >> 8 & 255) - (pal[j] >> 8 & 255), db = (c & 255) - (pal[j] & 255);
                        if (dr * dr + dg * dg + db * db < best) { best = dr * dr + dg * dg + db * db; k = j; }
                    }
                    map[c] = k;
                }
                index[i] = (byte)k;
            }
            return pal.ToArray();
        }

        static byte[] Bmp(int[] px, int w, int h, int bits)
        {
            byte[] index = null;
            int[] pal = bits < 24 ? Reduce(px, bits, out index) : new int[0];
            int stride = (w * bits + 31) / 32 * 4, off = 54 + 4 * pal.Length, res = 3780; // 96 dpi
            var f = new byte[off + stride * h];
            var m = new BinaryWriter(new MemoryStream(f));
            m.Write((byte)'B'); m.Write((byte)'M'); m.Write(f.Length); m.Write(0); m.Write(off);
            m.Write(40); m.Write(w); m.Write(h); m.Write((short)1); m.Write((short)bits); m.Write(0);
            m.Write(stride * h); m.Write(res); m.Write(res); m.Write(pal.Length); m.Write(pal.Length);
            foreach (int c in pal) m.Write(c);
            for (int y = 0; y < h; y++)
            {
                int row = off + (h - 1 - y) * stride;
                for (int x = 0; x < w; x++)
                {
                    int p = px[y * w + x];
                    if (bits == 24) { f[row + 3 * x] = (byte)p; f[row + 3 * x + 1] = (byte)(p >> 8); f[row + 3 * x + 2] = (byte)(p >> 16); }
                    else f[row + x * bits / 8] |= (byte)(index[y * w + x] << (8 - bits - x * bits % 8));
                }
            }
            return f;
        }

        static Bitmap Indexed(int[] px, int w, int h)
        {
            byte[] index;
            int[] pal = Reduce(px, 8, out index);
            var b = new Bitmap(w, h, PixelFormat.Format8bppIndexed);
            var p = b.Palette;
            for (int i = 0; i < p.Entries.Length; i++) p.Entries[i] = Color.FromArgb(i < pal.Length ? pal[i] | unchecked((int)0xFF000000) : unchecked((int)0xFF000000));
            b.Palette = p;
            var d = b.LockBits(new Rectangle(0, 0, w, h), ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed);
            for (int y = 0; y < h; y++) Marshal.Copy(index, y * w, d.Scan0 + y * d.Stride, w);
            b.UnlockBits(d);
            return b;
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            if (Image != null) e.Graphics.DrawImage(Image, ClientRectangle);
            if (BorderStyle != 0) ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Black, ButtonBorderStyle.Solid);
            base.OnPaint(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing) Use(null);
            base.Dispose(disposing);
        }
    }
}
