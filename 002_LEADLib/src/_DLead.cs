/*
 * Declares the dispatch interface of an external COM object so that managed code can call it. Its
 * members take file names, rectangles, colors, region modes, annotation handles and raw memory. No
 * managed logic runs here: a runtime callable wrapper is cast to _DLead, and each call becomes an
 * IDispatch::Invoke on the member's DispId, with the arguments packed as VARIANTs. Strings travel
 * as BSTRs. Handles travel as 32-bit ints under the OLE_HANDLE alias, colors as uint under
 * OLE_COLOR, and open-ended data as VARIANT objects. Some members return handles, byte arrays or
 * sizes that other members accept, and all state linking one call to the next lives in the COM
 * object, not in this declaration.
 */
namespace LEADLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// The GUID names the COM interface this type stands for, and the runtime uses it when it looks
    /// the interface up on the object, so it must stay unchanged. The TypeLibType value only
    /// records the flags the type library gave this entry. InterfaceIsIDispatch routes every member
    /// through IDispatch::Invoke by its DispId rather than through vtable slots. Because of that,
    /// the order of the declarations below and the gaps between IDs do not matter, but every DispId
    /// must match what the object expects. ComImport means no managed class implements this
    /// interface; instances come only from COM.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("00110001-B1BA-11CE-ABC6-F5B2E79D9E3F")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4112)))]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIDispatch)]
    [System.Runtime.InteropServices.ComImportAttribute()]
    public interface _DLead
    {
        #region LEADTOOLS Methods

        /// <summary>
        /// This is the only negative dispatch ID in the interface. Negative IDs are the range OLE
        /// reserves for standard members, so the object matches this call by the number, not by the
        /// name. Like every member below, it carries InternalCall, so it has no managed body and
        /// the runtime forwards the call to the COM object. It also carries PreserveSig, so the
        /// declared return type is what the caller receives. A void return, as here, gives the
        /// caller no status value to check.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(-552)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void AboutBox();

        /// <summary>
        /// Starts a run of dispatch IDs that counts up by one from 282 to 477. Each short result
        /// reaches the caller unchanged, and the interface attaches no meaning to its values, so
        /// any test on it must use codes the object defines. A short argument holds only
        /// -32768..32767. A C# int cast down to it wraps silently in an unchecked context:
        /// (short)40000 becomes -25536.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(282)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Average(short iDim);

        /// <summary>
        /// Has the same single-short argument shape as Average, so the two are interchangeable in
        /// calling code as far as marshalling goes; only the dispatch ID, 283, differs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(283)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Median(short iDim);

        /// <summary>
        /// iChange is signed, so negative adjustments pass through to the object as given. No range
        /// check happens on the managed side, and the returned short is the only feedback.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(284)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Contrast(short iChange);

        /// <summary>
        /// Takes no arguments, so the call carries nothing but its dispatch ID; anything it works
        /// on must be state the COM object already holds from earlier calls.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(285)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Despeckle();

        /// <summary>
        /// Also argument-free. Flip (286) and Reverse (296) differ only by dispatch ID, so
        /// exchanging those IDs would silently swap which operation runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(286)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Flip();

        /// <summary>
        /// iBitsPerPixel is a plain short; the same parameter name recurs in Save, Load,
        /// CreateBitmap, ColorRes and the memory and array loaders, and each takes it as a short
        /// passed as is.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(287)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Grayscale(short iBitsPerPixel);

        /// <summary>
        /// No arguments; the result is the raw short status.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(288)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short HistoEqualize();

        /// <summary>
        /// The angle is a short here, so it spans only -32768..32767, while Rotate and Halftone
        /// take an int angle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(289)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Hue(short iAngle);

        /// <summary>
        /// Same shape as Contrast, a single signed short passed unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(290)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Intensity(short iChange);

        /// <summary>
        /// No arguments; works only from object-held state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(291)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Invert();

        /// <summary>
        /// hWnd is an int under the OLE_HANDLE alias, so a window handle crosses as a 32-bit
        /// integer. A Windows Forms Control.Handle is an IntPtr and has to be narrowed first, for
        /// example with ToInt32, which throws OverflowException when the value does not fit in 32
        /// bits. The same narrowing applies to every hWnd, hDC, hBitmap, hRgn and hMem parameter
        /// below.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(292)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short TwainAcquire([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// Shares TwainAcquire's single window-handle parameter. Passing 0 hands the object a null
        /// handle, and what the object does with it is decided on the COM side.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(293)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short TwainSelect([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// Single signed short, like Contrast and Saturation; the marshaller does not scale or
        /// clamp it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(294)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Sharpen(short iChange);

        /// <summary>
        /// Same argument shape as Sharpen; only the dispatch ID, 295, tells the object which member
        /// runs.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(295)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Saturation(short iChange);

        /// <summary>
        /// No arguments; pairs in shape with Flip.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(296)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Reverse();

        /// <summary>
        /// No arguments; the short result reports only what the object chooses to report.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(297)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ForceRepaint();

        /// <summary>
        /// iDim is a short; the dimension parameters of Average, Median, MinFilter, MaxFilter and
        /// Oilify share this type and range.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(298)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Mosaic(short iDim);

        /// <summary>
        /// iType is a bare short selector. No enumeration for it exists in this interface, so the
        /// accepted values are fixed by the object and unknown ones pass through unchecked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(299)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SpatialFilter(short iType);

        /// <summary>
        /// Another bare short selector, with the same rule as SpatialFilter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(300)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short BinaryFilter(short iType);

        /// <summary>
        /// The file name is marshalled as a BSTR that the runtime allocates from the .NET string
        /// for the call and frees afterwards, so the object has to copy it if it keeps it. Four
        /// shorts follow in the order format, bits per pixel, quality and modify. Because they
        /// share one type, swapping two of them compiles cleanly but sends the wrong values.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(301)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Save([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName, short iFormat, short iBitsPerPixel, short iQuality, short iModify);

        /// <summary>
        /// iLevels is a single short, passed unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(302)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Posterize(short iLevels);

        /// <summary>
        /// Returns the standard OLE IPictureDisp interface, marshalled as an interface pointer and
        /// wrapped in a runtime callable wrapper. Unlike most members here, the result is an object
        /// reference, not a status short. SetPicture accepts the same interface type, so a picture
        /// read from one instance can be handed to another.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(303)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.IPictureDisp")]
        StdType.IPictureDisp GetPicture();

        /// <summary>
        /// The argument is marshalled as an interface pointer, so any object exposing IPictureDisp
        /// can be passed. The returned short is the only indication of whether it was accepted.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(304)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetPicture([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.IPictureDisp")] StdType.IPictureDisp pPicture);

        /// <summary>
        /// The angle is an int here, while FastRotate, Shear and Hue take theirs as short. crFill
        /// is an OLE_COLOR carried as uint: an RGB color packs as red + green*256 + blue*65536, so
        /// pure blue (0,0,255) is 16711680. A value with the high byte 0x80 names a system color
        /// instead.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(305)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Rotate(int iAngle, short iFlags, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crFill);

        /// <summary>
        /// Two shorts in the order direction, depth; both are passed unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(306)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Emboss(short iDirection, short iDepth);

        /// <summary>
        /// iRange comes first and iChannel second; both are shorts, so swapping them is not caught
        /// by the compiler.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(307)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AddNoise(short iRange, short iChannel);

        /// <summary>
        /// iLow and iHigh are passed as given; nothing on the managed side checks that iLow does
        /// not exceed iHigh.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(308)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short IntensityDetect(short iLow, short iHigh);

        /// <summary>
        /// crFill uses the same OLE_COLOR uint packing described at Rotate.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(309)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Fill([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crFill);

        /// <summary>
        /// No arguments; acts on object-held state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(310)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short StretchIntensity();

        /// <summary>
        /// No arguments, with the same rule as StretchIntensity.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(311)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Deskew();

        /// <summary>
        /// Being a short, iGamma carries no fraction. Any scale that maps it to a real gamma value
        /// is decided by the object, not by this declaration.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(312)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GammaCorrect(short iGamma);

        /// <summary>
        /// bHorizontal crosses as a VARIANT_BOOL, where true is -1 and false is 0. The angle is a
        /// short, unlike Rotate's int, and crFill follows the OLE_COLOR packing shown at Rotate.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(313)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Shear(short iAngle, bool bHorizontal, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crFill);

        /// <summary>
        /// Width and height are floats and bits per pixel is a short. No check on the managed side
        /// stops zero or negative sizes from reaching the object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(314)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short CreateBitmap(float fWidth, float fHeight, short iBitsPerPixel);

        /// <summary>
        /// hDC is a device context obtained by the caller and passed as a 32-bit int. The rectangle
        /// follows as left, top, width and height floats, the same order used by Capture, the
        /// Set…Rect members, Trim, ZoomToRect and the region and drawing members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(315)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Render([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC, float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Returns a device-context handle as a 32-bit int rather than a status. ReleaseBitmapDC
        /// takes no argument, so the object itself has to remember which DC it handed out.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(316)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetBitmapDC();

        /// <summary>
        /// Takes no handle, so it can only act on whatever DC the object last gave out through
        /// GetBitmapDC.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(317)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ReleaseBitmapDC();

        /// <summary>
        /// iType is a short selector; iAngle is an int, unlike the short angles of Hue, Shear and
        /// FastRotate.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(318)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Halftone(short iType, int iAngle);

        /// <summary>
        /// Width and height are floats and iFlags is a short bit set whose values the interface
        /// does not define.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(319)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Size(float fWidth, float fHeight, short iFlags);

        /// <summary>
        /// iFlags is a short passed as is; Paste takes the same shape.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(320)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Copy(short iFlags);

        /// <summary>
        /// Mirrors Copy's signature; the two differ only in dispatch ID, 320 against 321.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(321)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Paste(short iFlags);

        /// <summary>
        /// The file name goes as a BSTR and three shorts follow. Because iPage and iPages are
        /// shorts, page numbers above 32767 cannot be expressed through this member, and a larger
        /// int cast down wraps negative.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(322)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Load([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName, short iBitsPerPixel, short iPage, short iPages);

        /// <summary>
        /// hDIB is a 32-bit handle. Its type matches GetDIB's return, so a handle produced by
        /// GetDIB can be fed straight back here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(323)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetDIB([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDIB);

        /// <summary>
        /// Returns a handle as int, not a status. A return of 0 is indistinguishable from a null
        /// handle at this level.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(324)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetDIB();

        /// <summary>
        /// Three handles in the order device context, bitmap, palette, all as 32-bit ints. Since
        /// they share one type, mixing up their order is not caught at compile time.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(325)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetDDB([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hBitmap, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hPalette);

        /// <summary>
        /// Takes a device context and returns a handle; the result has the same type as SetDDB's
        /// hBitmap, so the two can be chained.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(326)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetDDB([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC);

        /// <summary>
        /// iChannel is a short selector passed unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(327)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short RemapIntensity(short iChannel);

        /// <summary>
        /// Returns only a short, so any per-entry results must be read through another member, such
        /// as get_HistogramTable, which returns an int for each index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(328)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetHistogram(short iChannel);

        /// <summary>
        /// Four shorts in the order bits per pixel, palette, dither, colors. ColorResList (402) has
        /// the identical signature, so choosing the wrong one of the two compiles without
        /// complaint.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(329)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ColorRes(short iBitsPerPixel, short iPalette, short iDither, short iColors);

        /// <summary>
        /// Same parameter list as Render, a device-context handle followed by a left, top, width,
        /// height rectangle, but a different dispatch ID, 330.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(330)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Capture([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC, float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Unlike most flag parameters here, iFlags is an int, so it can carry bits above the 16
        /// that a short holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(331)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ColorSeparate(int iFlags);

        /// <summary>
        /// ColorMerge also takes an int flag set, matching ColorSeparate's width.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(332)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ColorMerge(int iFlags);

        /// <summary>
        /// hBitmap is a 32-bit handle and iFlags a short. The handle type matches the results of
        /// GetDDB and get_ColorPlanes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(333)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Underlay([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hBitmap, short iFlags);

        /// <summary>
        /// Takes eight arguments: a destination rectangle as four floats, a bitmap handle, a source
        /// origin as two floats and an int flag set. The floats next to one another can be swapped
        /// without any compiler error, so their order is the contract.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(334)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Combine(float fLeft, float fTop, float fWidth, float fHeight, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hBitmap, float fSrcLeft, float fSrcTop, int iFlags);

        /// <summary>
        /// The four Set…Rect members from 335 to 338 share one signature, left, top, width, height,
        /// and differ only by dispatch ID.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(335)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetDstRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Same shape as SetDstRect; only ID 336 separates them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(336)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetDstClipRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Same shape again, ID 337.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(337)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetSrcRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Last of the four rectangle setters, ID 338.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(338)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetSrcClipRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Same left, top, width, height floats as the rectangle setters, under ID 339.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(339)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Trim(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Single signed short, like Contrast.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(340)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short HistoContrast(short iChange);

        /// <summary>
        /// The file name goes as a BSTR and the page as a short. The returned short is all the
        /// caller receives, so any details the call gathers stay in the object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(341)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetFileInfo([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName, short iPage);

        /// <summary>
        /// Extends Save's first four parameters with a stamp width and height as floats and a stamp
        /// bit depth as a short, seven arguments in all.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(342)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SaveWithStamp([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName, short iFormat, short iBitsPerPixel, short iQuality, float fStampWidth, float fStampHeight, short iStampBits);

        /// <summary>
        /// Takes only a file name as a BSTR.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(343)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short LoadStamp([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName);

        /// <summary>
        /// Returns void, so it reports no status; the rectangle uses the usual float order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(344)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void SetRubberBandRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Returns a device-context handle as int; ReleaseClientDC takes no argument, following the
        /// same shape as GetBitmapDC and ReleaseBitmapDC.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(345)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetClientDC();

        /// <summary>
        /// No handle parameter, so it can only release what the object itself tracks.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(346)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ReleaseClientDC();

        /// <summary>
        /// The db members at 347–355 take no status back; apart from dbMove, each sends only its
        /// dispatch ID.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(347)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbAddNew();

        /// <summary>
        /// Void and argument-free; nothing comes back to check.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(348)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbDelete();

        /// <summary>
        /// Void and argument-free, like dbAddNew.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(349)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbEdit();

        /// <summary>
        /// lRows is a signed int, so negative counts reach the object as given.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(350)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbMove(int lRows);

        /// <summary>
        /// Void; carries only dispatch ID 351.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(351)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbMoveFirst();

        /// <summary>
        /// Void; carries only dispatch ID 352.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(352)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbMoveLast();

        /// <summary>
        /// Void; carries only dispatch ID 353.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(353)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbMoveNext();

        /// <summary>
        /// Void; carries only dispatch ID 354.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(354)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbMovePrev();

        /// <summary>
        /// Void; carries only dispatch ID 355.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(355)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void dbClose();

        /// <summary>
        /// Takes a device context and returns a handle as int; both sides use the OLE_HANDLE alias.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(356)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetPalette([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC);

        /// <summary>
        /// Returns a bool unmarshalled from a VARIANT_BOOL, where any nonzero value reads as true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(357)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool dbRequery();

        /// <summary>
        /// Three BSTR strings in the order connect, SQL, field, then an int option set, and a bool
        /// result. The marshaller passes the strings exactly as given and does not inspect or
        /// change their content.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(358)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool dbOpen([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszConnect, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszSQL, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszField, int iOptions);

        /// <summary>
        /// Three shorts in the same order as Save's format, bits per pixel and quality, without
        /// Save's file name or modify flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(359)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short dbUpdate(short iFormat, short iBitsPerPixel, short iQuality);

        /// <summary>
        /// Returns a handle with the same type as PrintEnd's hDC parameter, so its result can be
        /// passed straight to PrintEnd.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(360)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int PrintStart();

        /// <summary>
        /// Void; takes the hDC the caller holds and returns nothing to confirm the call.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(361)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void PrintEnd([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hDC);

        /// <summary>
        /// Takes a window handle, like the other Twain members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(362)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short TwainRealize([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// Another window-handle member. get_TwainSourceList, at ID 484, is the indexed accessor in
        /// this interface that returns a string per index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(363)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short TwainEnumSources([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// Void, so it gives no feedback. The key goes as a BSTR, and iType is a short selector
        /// that IsSupportLocked also takes.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(364)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        void UnlockSupport(short iType, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszKey);

        /// <summary>
        /// Uses the same short selector as UnlockSupport and answers with a bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(365)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsSupportLocked(short iType);

        /// <summary>
        /// Three shorts in Load's order of bits per pixel, page and pages, but with no file name.
        /// FeedLoad takes the data buffers and StopFeedLoad takes no arguments.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(366)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short StartFeedLoad(short iBitsPerPixel, short iPage, short iPages);

        /// <summary>
        /// No arguments; the object keeps whatever state StartFeedLoad set up.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(367)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short StopFeedLoad();

        /// <summary>
        /// phMem and piSize are passed by reference, so the values the object writes into them
        /// during the call are copied back to the caller's variables afterwards. The caller reads
        /// the memory handle and byte count from them, and they fit LoadMemory's hMem and iSize
        /// parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(368)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SaveMemory([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] ref int phMem, short iFormat, short iBitsPerPixel, short iQuality, ref int piSize);

        /// <summary>
        /// hMem and iSize arrive by value, in the shape SaveMemory hands back through its ref
        /// parameters. The bits-per-pixel, page and pages shorts follow Load's order.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(369)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short LoadMemory([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hMem, short iBitsPerPixel, short iPage, short iPages, int iSize);

        /// <summary>
        /// Same handle and size as LoadMemory, plus a page number, but no bits-per-pixel setting.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(370)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetMemoryInfo([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hMem, short iPage, int iSize);

        /// <summary>
        /// vBuffer is marshalled as a VARIANT. A managed byte[] becomes a SAFEARRAY of unsigned
        /// bytes, and iSize is sent separately as an int next to it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(371)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short FeedLoad([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vBuffer, int iSize);

        /// <summary>
        /// Takes a region handle as a 32-bit int and returns a bool, where any nonzero VARIANT_BOOL
        /// reads as true.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(372)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool DeleteRgnHandle([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hRgn);

        /// <summary>
        /// No arguments; acts on the region the object holds.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(373)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short FreeRgn();

        /// <summary>
        /// Returns an int count rather than a status short, so its value range is far wider than
        /// the short results elsewhere.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(374)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int GetRgnArea();

        /// <summary>
        /// Returns the region as a handle whose type matches DeleteRgnHandle's and SetRgnHandle's
        /// hRgn parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(375)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetRgnHandle();

        /// <summary>
        /// Float coordinates in, bool out.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(376)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsPtInRgn(float fx, float fy);

        /// <summary>
        /// Two float offsets, x first and y second.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(377)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short OffsetRgn(float fDx, float fDy);

        /// <summary>
        /// crMatch uses the OLE_COLOR uint packing described at Rotate. iCombineMode is the short
        /// mode that every SetRgn member takes as its last argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(378)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnColor([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crMatch, short iCombineMode);

        /// <summary>
        /// A region handle, x and y offsets as floats, then the combine mode.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(379)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnHandle([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hRgn, float fDx, float fDy, short iCombineMode);

        /// <summary>
        /// Usual float rectangle plus the combine mode.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(380)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnEllipse(float fLeft, float fTop, float fWidth, float fHeight, short iCombineMode);

        /// <summary>
        /// Same parameter list as SetRgnEllipse, ID 381.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(381)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnRect(float fLeft, float fTop, float fWidth, float fHeight, short iCombineMode);

        /// <summary>
        /// Adds the corner ellipse width and height as two floats before the combine mode.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(382)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnRoundRect(float fLeft, float fTop, float fWidth, float fHeight, float fWidthEllipse, float fHeightEllipse, short iCombineMode);

        /// <summary>
        /// Same float-point test shape as IsPtInRgn, under ID 383.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(383)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool IsPtInFloater(float fx, float fy);

        /// <summary>
        /// Returns a handle as int; 0 cannot be told apart from a null handle at this level.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(384)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int GetFloaterHandle();

        /// <summary>
        /// The usual float rectangle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(385)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetFloaterDstRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Same shape as SetFloaterDstRect, ID 386.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(386)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetFloaterDstClipRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Takes only a fill mode and a combine mode, no coordinates. Any vertices must be stored
        /// beforehand, and the indexed set_PolygonX and set_PolygonY accessors are the members that
        /// store per-index coordinates.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(387)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnPolygon(short iFillMode, short iCombineMode);

        /// <summary>
        /// Float rectangle plus a bool bErase that crosses as a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(388)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short RepaintRect(float fLeft, float fTop, float fWidth, float fHeight, bool bErase);

        /// <summary>
        /// hObject is an annotation handle and iTag an int; AnnGetTag reads back the same int
        /// width.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(389)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetTag([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, int iTag);

        /// <summary>
        /// Returns the int tag for hObject; AnnGetObjectFromTag goes the other way, from tag to
        /// handle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(390)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int AnnGetTag([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Returns the object's type as a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(391)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnGetType([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// File name as BSTR, a short format, and a bool limiting the call to selected objects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(392)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSave([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iFormat, bool fSelected);

        /// <summary>
        /// File name as BSTR and a short page.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(393)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnLoad([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iPage);

        /// <summary>
        /// A short format and two bools for selected and empty; both bools cross as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(394)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnCopy(short iFormat, bool fSelected, bool fEmpty);

        /// <summary>
        /// No arguments; the counterpart in shape to AnnCopy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(395)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnPaste();

        /// <summary>
        /// One bool flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(396)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnRealize(bool fRedactOnly);

        /// <summary>
        /// bUseHorz says whether fHorz is used. Because fHorz is always sent, the caller must pass
        /// some float even when bUseHorz is false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(397)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnFlip(bool bUseHorz, float fHorz, bool bSelected);

        /// <summary>
        /// Mirrors AnnFlip with a vertical position: bUseVert, fVert, bSelected.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(398)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnReverse(bool bUseVert, float fVert, bool bSelected);

        /// <summary>
        /// The angle is a float here, unlike the short or int angles of the image members, so
        /// fractional degrees can be expressed. fCenterX and fCenterY are sent even when bUseCenter
        /// is false.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(399)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnRotate(bool bUseCenter, float fCenterX, float fCenterY, float fAngle, bool bSelected);

        /// <summary>
        /// A short item index and a BSTR text.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(400)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetAutoText(short iItem, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText);

        /// <summary>
        /// The returned BSTR is copied into a managed string by the marshaller, which then frees
        /// the native one.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(401)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string AnnGetAutoText(short iItem);

        /// <summary>
        /// Identical parameter list to ColorRes, with a separate dispatch ID, 402.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(402)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ColorResList(short iBitsPerPixel, short iPalette, short iDither, short iColors);

        /// <summary>
        /// Returns an int count rather than a short status.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(403)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int GetColorCount();

        /// <summary>
        /// A short index and a bitmap handle. DeleteBitmapListItems uses the same short index type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(404)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short InsertBitmapListItem(short iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hBitmap);

        /// <summary>
        /// File name as BSTR. get_LoadResolutionWidth and get_LoadResolutionHeight are the indexed
        /// getters with matching names.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(405)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ReadLoadResolutions([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile);

        /// <summary>
        /// A short format followed by width and height floats.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(406)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetLoadResolution(short iFormat, float fWidth, float fHeight);

        /// <summary>
        /// Takes only the short format and returns a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(407)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetLoadResolution(short iFormat);

        /// <summary>
        /// pServer is a plain int with no OLE_HANDLE alias, so it reaches the object as an ordinary
        /// 32-bit integer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(408)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetServerBitmap(int pServer);

        /// <summary>
        /// Same plain-int parameter as GetServerBitmap.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(409)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetServerBitmap(int pServer);

        /// <summary>
        /// A short start index and a short count; both go to the object unchecked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(410)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DeleteBitmapListItems(short iIndex, short iCount);

        /// <summary>
        /// A memory handle and an int size, in the shape AnnSaveMemory returns through its ref
        /// parameters.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(411)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnLoadMemory([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hMem, int iSize);

        /// <summary>
        /// phMem and piSize are by reference, so the caller's variables receive the handle and size
        /// the object writes. A short format and a bool selected flag sit between them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(412)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSaveMemory([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] ref int phMem, short iFormat, bool bSelected, ref int piSize);

        /// <summary>
        /// Usual float rectangle, ID 413.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(413)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawEllipse(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Same parameter list as DrawEllipse, ID 414.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(414)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawRectangle(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// Two end points as x1, y1, x2, y2 floats, not a left-top-width-height rectangle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(415)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawLine(float fX1, float fY1, float fX2, float fY2);

        /// <summary>
        /// A float position followed by a BSTR text.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(416)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawTextOut(float fx, float fy, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText);

        /// <summary>
        /// Returns a float, not a status, so no error code can come back through the result.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(417)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        float DrawTextWidth([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText);

        /// <summary>
        /// Same shape as DrawTextWidth, ID 418.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(418)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        float DrawTextHeight([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszText);

        /// <summary>
        /// Usual float rectangle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(419)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ZoomToRect(float fLeft, float fTop, float fWidth, float fHeight);

        /// <summary>
        /// A single short threshold.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(420)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Solarize(short iThreshold);

        /// <summary>
        /// A single short threshold, like Solarize.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(421)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AutoTrim(short iThreshold);

        /// <summary>
        /// Same single short dimension shape as Average.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(422)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short MinFilter(short iDim);

        /// <summary>
        /// Same shape as MinFilter, ID 423.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(423)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short MaxFilter(short iDim);

        /// <summary>
        /// Same shape, ID 424.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(424)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Oilify(short iDim);

        /// <summary>
        /// Returns a VARIANT as object, so the caller must check its runtime type before casting.
        /// Its arguments are a file name, a short page and a short index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(425)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object ReadComment([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iPage, short iIndex);

        /// <summary>
        /// Returns an int count for hObject; the point arrays come from AnnGetPointX and
        /// AnnGetPointY.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(426)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int AnnGetPointCount([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Returns a VARIANT; if the object fills it with a SAFEARRAY, the caller receives a
        /// managed array whose element type follows the array's VARTYPE.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(427)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object AnnGetPointX([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Same shape as AnnGetPointX, ID 428.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(428)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object AnnGetPointY([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Returns a short count; AnnGetSelectList is the VARIANT-valued companion.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(429)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnGetSelectCount();

        /// <summary>
        /// Returns a VARIANT as object, with no argument to select which objects are listed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(430)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object AnnGetSelectList();

        /// <summary>
        /// The angle is a short here, unlike Rotate's int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(431)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short FastRotate(short iAngle);

        /// <summary>
        /// Two float offsets and a bool selected flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(432)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnMove(float dxOffset, float dyOffset, bool bSelected);

        /// <summary>
        /// uShape is a short despite its prefix, and BackgroundImage is a handle as int.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(433)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawShape(short uShape, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int BackgroundImage);

        /// <summary>
        /// A BSTR text and a handle as int for the foreground image.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(434)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DrawText([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string szText, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int ForegroundImage);

        /// <summary>
        /// Argument-free; returns only a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(435)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short WindowLevel();

        /// <summary>
        /// Argument-free like WindowLevel; its result is a short, so any extra results stay in the
        /// object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(436)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetMinMaxVal();

        /// <summary>
        /// Same argument-free shape, ID 437.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(437)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetMinMaxBits();

        /// <summary>
        /// The key goes as a BSTR; fSelected widens the call to selected objects.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(438)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnLock([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszKey, bool fSelected);

        /// <summary>
        /// Takes the handle and key without a selected flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(439)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnUnlock([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszKey);

        /// <summary>
        /// Answers with a bool for one handle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(440)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool AnnGetLocked([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// A handle and a bool selected flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(441)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnUnrealize([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, bool fSelected);

        /// <summary>
        /// Two bools in the order mode, selected; both cross as VARIANT_BOOL.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(442)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSaveTag(bool fWangMode, bool fSelected);

        /// <summary>
        /// A handle, a short type and a BSTR string.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(443)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetHyperlinkString([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short uType, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszHyperlink);

        /// <summary>
        /// Takes the handle, a short type and five int parameters. AnnGetHyperlinkParam reads them
        /// back one at a time by index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(444)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetHyperlinkMsg([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short uType, int lParam1, int lParam2, int lParam3, int lParam4, int lParam5);

        /// <summary>
        /// Returns the short type for one handle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(445)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnGetHyperlinkType([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// The returned BSTR becomes a managed string, and the marshaller frees the native copy.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(446)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string AnnGetHyperlinkString([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// iParamIndex picks one of the ints set by AnnSetHyperlinkMsg; an index outside what the
        /// object accepts is passed unchecked.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(447)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int AnnGetHyperlinkParam([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iParamIndex);

        /// <summary>
        /// Two short counts and a BSTR list of names.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(448)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short PreLoadFilters(short iFixedFilters, short iCachedFilters, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFilters);

        /// <summary>
        /// Takes only a BSTR list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(449)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short IgnoreFilters([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFilters);

        /// <summary>
        /// Argument-free.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(450)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ZoomIn();

        /// <summary>
        /// Takes the same window-handle shape as the other Twain members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(451)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short TwainCloseSession([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// A single bool.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(452)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ShowPanWin(bool bShow);

        /// <summary>
        /// A file name and a short page; the short caps page numbers at 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(453)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short DeletePage([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszName, short iPage);

        /// <summary>
        /// A directory as a BSTR, short flags, and cell width and height as floats.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(454)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short Picturize([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszDirectory, short iFlags, float fCellWidth, float fCellHeight);

        /// <summary>
        /// A handle, short flags and a BSTR user list; AnnSetVisible, AnnGroup, AnnUngroup and
        /// AnnSetAutoMenuItemEnable end with the same kind of BSTR list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(455)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnEnumerate([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iFlags, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUserList);

        /// <summary>
        /// Four shorts in the order threshold, delta direction, maximum error, option, all passed
        /// unchanged.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(456)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ContourFilter(short nThreshold, short nDeltaDirection, short nMaximumError, short nOption);

        /// <summary>
        /// Nine arguments: two OLE_COLOR uints, two int levels, two short bit positions, two int
        /// extremes and a bool. Several adjacent arguments share a type, so their order is the only
        /// guard against mix-ups.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(457)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short WindowLevelFillLUT([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crStart, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint crEnd, int nLow, int nHigh, short nLowBit, short nHighBit, int nMinValue, int nMaxValue, bool bInside);

        /// <summary>
        /// A handle and a short flag set.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(458)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnDestroy([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iFlags);

        /// <summary>
        /// Returns the new object's handle as int, which is the value that AnnInsert, AnnDefine and
        /// the other hObject parameters accept.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(459)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int AnnCreate(short iType, bool bAutoInsert, bool bVisible);

        /// <summary>
        /// Takes two handles, container first and object second, and a bool for stripping the
        /// container.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(460)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnInsert([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hContainer, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, bool bStripContainer);

        /// <summary>
        /// A handle, float x and y, and a short state.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(461)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnDefine([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, float x, float y, short iState);

        /// <summary>
        /// A handle and a short flag set.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(462)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetAutoDefaults([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iFlags);

        /// <summary>
        /// Float x and y plus a bool update flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(463)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetMousePos(float x, float y, bool bUpdatePos);

        /// <summary>
        /// A handle, the old and new user names as BSTRs, and a bool selected flag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(464)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetUser([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pOldUser, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pNewUser, bool bSelected);

        /// <summary>
        /// A handle, a bool visibility, short flags and a BSTR user list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(465)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetVisible([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, bool bVisible, short iFlags, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUserList);

        /// <summary>
        /// Returns a bool for one handle.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(466)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        bool AnnGetVisible([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Two bools in the order value, selected; nothing stops the caller from swapping them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(467)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetSelected([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, bool bValue, bool bSelected);

        /// <summary>
        /// Same parameter list as AnnUngroup, a handle, short flags and a BSTR user list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(468)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnGroup([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iFlags, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUserList);

        /// <summary>
        /// Same shape as AnnGroup, ID 469.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(469)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnUngroup([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iFlags, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUserList);

        /// <summary>
        /// Takes a handle, an int tag and a bool, and returns a handle. The tag has the same int
        /// width as the ones AnnSetTag stores.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(470)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int AnnGetObjectFromTag([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, int lTag, bool bSelected);

        /// <summary>
        /// Takes a handle, four shorts in the order type, item, enable, flags, and a BSTR user
        /// list.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(471)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnSetAutoMenuItemEnable([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iType, short iItem, short iEnable, short iFlags, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszUserList);

        /// <summary>
        /// Reads back the enable value for a handle, type and item as a short.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(472)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnGetAutoMenuItemEnable([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, short iType, short iItem);

        /// <summary>
        /// vMem is a VARIANT, so a managed byte[] travels as a SAFEARRAY of unsigned bytes. lSize
        /// is sent beside it as an int, and ArraySize can supply it from the same VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(473)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short LoadArray([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vMem, short iBitsPerPixel, short iPage, short iPages, int lSize);

        /// <summary>
        /// Returns a VARIANT; when the object fills it with a byte SAFEARRAY, the caller receives a
        /// byte[] that can be passed back to LoadArray.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(474)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object SaveArray(short iFormat, short iBitsPerPixel, short iQuality);

        /// <summary>
        /// Same VARIANT-plus-int-size shape as LoadArray, without the image settings.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(475)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short AnnLoadArray([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vMem, int lSize);

        /// <summary>
        /// Returns a VARIANT that fits AnnLoadArray's vMem parameter.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(476)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object AnnSaveArray(short iFormat, bool bSelected);

        /// <summary>
        /// Takes a VARIANT and returns its size as an int, which gives LoadArray and AnnLoadArray
        /// the lSize they need.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(477)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int ArraySize([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vMem);

        /// <summary>
        /// Dispatch IDs jump here from 477 to 506. The order of declaration does not matter for a
        /// dispatch interface, because the object resolves each call by ID alone.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(506)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short WriteComment([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iIndex);

        /// <summary>
        /// Takes an int tag, a short type, an int count and a VARIANT. The count travels separately
        /// from the data, so the caller has to keep the two consistent.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(507)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetTag(int lTag, short iType, int lCount, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object vData);

        /// <summary>
        /// Returns the VARIANT stored under lTag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(508)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetTagData(int lTag);

        /// <summary>
        /// Returns an int count for lTag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(509)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        int GetTagCount(int lTag);

        /// <summary>
        /// Returns a short type code for lTag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(510)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short GetTagType(int lTag);

        /// <summary>
        /// A file name and a short page.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(511)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short WriteTag([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iPage);

        /// <summary>
        /// A file name, a short page and an int tag.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(512)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short ReadTag([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string pszFile, short iPage, int lTag);

        /// <summary>
        /// First of the indexed accessors. SpecialName marks get_/set_ methods that share one
        /// DispId, because C# has no syntax for declaring named indexed properties. The getter
        /// takes the index and returns the value. The setter takes the index first and the value
        /// last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(479)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        short get_RemapTable(short iIndex);

        /// <summary>
        /// Shares ID 479 with get_RemapTable; p1 is the short value stored at iIndex.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(479)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_RemapTable(short iIndex, short p1);

        /// <summary>
        /// Returns an int per index, a wider type than the short values of RemapTable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(480)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        int get_HistogramTable(short iIndex);

        /// <summary>
        /// Shares ID 480; p1 is the int stored at iIndex.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(480)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_HistogramTable(short iIndex, int p1);

        /// <summary>
        /// Returns an OLE_COLOR as uint; the packing is the one described at Rotate, so pure red is
        /// 255.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(481)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")]
        uint get_UserPalette(short iIndex);

        /// <summary>
        /// Shares ID 481; the color goes in last as a uint.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(481)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_UserPalette(short iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint p1);

        /// <summary>
        /// Each index yields a handle as int, which fits the hBitmap parameters of Underlay and
        /// Combine.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(482)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")]
        int get_ColorPlanes(short iIndex);

        /// <summary>
        /// Shares ID 482; the handle goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(482)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_ColorPlanes(short iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int p1);

        /// <summary>
        /// No set_InfoPCDRes is declared, so through this interface the value can only be read.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(483)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        bool get_InfoPCDRes(short iIndex);

        /// <summary>
        /// Read-only here as well. The returned BSTR becomes a managed string, and the native copy
        /// is freed by the marshaller.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(484)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string get_TwainSourceList(short iIndex);

        /// <summary>
        /// Returns the float x coordinate at iIndex.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(485)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_PolygonX(short iIndex);

        /// <summary>
        /// Shares ID 485; the float goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(485)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_PolygonX(short iIndex, float p1);

        /// <summary>
        /// Returns the float y coordinate at iIndex.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(486)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_PolygonY(short iIndex);

        /// <summary>
        /// Shares ID 486; the float goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(486)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_PolygonY(short iIndex, float p1);

        /// <summary>
        /// Returns an OLE_COLOR uint per index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(487)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")]
        uint get_AnimationPalette(short iIndex);

        /// <summary>
        /// Shares ID 487; the color goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(487)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_AnimationPalette(short iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint p1);

        /// <summary>
        /// Read-only float per index; no setter exists in this interface.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(488)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_LoadResolutionWidth(short iIndex);

        /// <summary>
        /// Read-only, like get_LoadResolutionWidth.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(489)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_LoadResolutionHeight(short iIndex);

        /// <summary>
        /// Returns a VARIANT per index, so the caller must check its runtime type.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(490)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object get_Comment(short iIndex);

        /// <summary>
        /// Shares ID 490; p1 is any value that fits in a VARIANT.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(490)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_Comment(short iIndex, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object p1);

        /// <summary>
        /// Indexed by two floats instead of a short, and returns an OLE_COLOR uint.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(491)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")]
        uint get_Pixel(float x, float y);

        /// <summary>
        /// Shares ID 491. Both coordinates come first and the color last, which is why the value
        /// parameter here is p2.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(491)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_Pixel(float x, float y, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint p2);

        /// <summary>
        /// The index is an int, not a short, so this table can be addressed beyond 32767.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(492)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")]
        uint get_LevelLUT(int iIndex);

        /// <summary>
        /// Shares ID 492; the int index comes first and the color last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(492)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_LevelLUT(int iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint p1);

        /// <summary>
        /// Returns a float per short index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(493)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_SaveResolutionWidth(short iIndex);

        /// <summary>
        /// Shares ID 493; the float goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(493)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_SaveResolutionWidth(short iIndex, float p1);

        /// <summary>
        /// Same shape as get_SaveResolutionWidth, ID 494.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(494)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_SaveResolutionHeight(short iIndex);

        /// <summary>
        /// Shares ID 494; the float goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(494)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_SaveResolutionHeight(short iIndex, float p1);

        /// <summary>
        /// Indexed by an annotation handle instead of a number; returns a float.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(495)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_AnnRectLeft([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Shares ID 495; the handle comes first and the float last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(495)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_AnnRectLeft([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, float p1);

        /// <summary>
        /// Same handle-indexed float shape, ID 496.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(496)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_AnnRectTop([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Shares ID 496.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(496)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_AnnRectTop([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, float p1);

        /// <summary>
        /// Handle-indexed float, ID 497.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(497)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_AnnRectWidth([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Shares ID 497.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(497)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_AnnRectWidth([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, float p1);

        /// <summary>
        /// Handle-indexed float, ID 498.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(498)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        float get_AnnRectHeight([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject);

        /// <summary>
        /// Shares ID 498; with the three pairs before it, it covers the left, top, width, height
        /// rectangle of one object.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(498)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_AnnRectHeight([System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_HANDLE")] int hObject, float p1);

        /// <summary>
        /// Eight arguments: width and height floats, a short zoom, pen and back colors as OLE_COLOR
        /// uints, an ellipse bool, a float border size and a 3D bool. The two adjacent colors are
        /// easy to swap unnoticed.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(513)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short StartMagGlass(float fWidth, float fHeight, short nZoom, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint clrPen, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint clrBack, bool bEllipse, float fBorderSize, bool b3D);

        /// <summary>
        /// Argument-free; the object holds whatever StartMagGlass set up.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(514)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short StopMagGlass();

        /// <summary>
        /// Returns an OLE_COLOR uint per short index.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(515)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")]
        uint get_MagGlassMask(short iIndex);

        /// <summary>
        /// Shares ID 515; the color goes in last.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(515)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        void set_MagGlassMask(short iIndex, [System.Runtime.InteropServices.ComAliasNameAttribute("StdType.OLE_COLOR")] uint p1);

        /// <summary>
        /// Uses ID 517, the highest here. It takes a float point, a short tolerance and the same
        /// short combine mode as the other SetRgn members.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(517)]
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.PreserveSigAttribute()]
        short SetRgnMagicWand(float x, float y, short iTolerance, short iCombineMode);
        #endregion
    }
}
