/*
 * Declares managed wrappers for COM classes. Each class carries its CLSID in the Guid attribute,
 * and its extern methods have no managed body, so the runtime forwards each call to the COM object
 * through the interface members identified by DispId. The classes cover screen text and fonts, a
 * texture store, a tile map and viewports. Strings cross as BSTRs, and parameters marked both In
 * and Out are copied in both directions. Records such as TV_TEXTURE and TV_TILEMAP_TILE come from
 * the struct declarations in the same namespace.
 */
namespace QualaLin
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with ClassInterfaceType.None means no class interface is generated, so callers
    /// reach the object through the two interfaces it implements. Creating it with new
    /// TVScreen2DTextClass() creates the COM object registered under this Guid.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("1A179A66-F855-42EB-9459-1FBEFAB7DE2E"), TypeLibType((short) 2)]
    public class TVScreen2DTextClass : _TVScreen2DText, TVScreen2DText
    {
        /// <summary>
        /// Width and height come back through the two ref floats, so the call overwrites the
        /// caller's variables. Because the parameters are also marked In, their starting values are
        /// marshaled to the callee as well.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        public virtual extern void TextureFont_GetTextSize([In, MarshalAs(UnmanagedType.BStr)] string text, [In] int fontid, [In, Out] ref float ret_TextWidth, [In, Out] ref float ret_TextHeight);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        public virtual extern void ACTION_BeginText();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        public virtual extern void ACTION_EndText();
        /// <summary>
        /// Bold, Italic, Underline and international default to false, so a caller may pass only
        /// callname, fontname and Size. The int result is returned straight from the COM method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern int TextureFont_Create([In, MarshalAs(UnmanagedType.BStr)] string callname, [In, MarshalAs(UnmanagedType.BStr)] string fontname, [In] int Size, [In] bool Bold=false, [In] bool Italic=false, [In] bool Underline=false, [In] bool international=false);
        /// <summary>
        /// Unlike TextureFont_Create, this method has no optional parameters, so every style flag
        /// must be given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern int NormalFont_Create([In, MarshalAs(UnmanagedType.BStr)] string callname, [In, MarshalAs(UnmanagedType.BStr)] string fontname, [In] int fontsize, [In] bool fontbold, [In] bool fontitalic, [In] bool fontunderline);
        /// <summary>
        /// UserFont is an optional string that defaults to empty, while NormalFont_DrawTextFontID
        /// below selects the font by an int fontid instead.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        public virtual extern void NormalFont_DrawText([In, MarshalAs(UnmanagedType.BStr)] string text, [In] int X, [In] int Y, [In] int Color, [In, MarshalAs(UnmanagedType.BStr)] string UserFont="");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        public virtual extern void NormalFont_DrawTextFontID([In, MarshalAs(UnmanagedType.BStr)] string text, [In] int X, [In] int Y, [In] int Color, [In] int fontid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
        public virtual extern int TextureFont_GetTexture([In] int fontid);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        public virtual extern void TextureFont_DrawText([In, MarshalAs(UnmanagedType.BStr)] string text, [In] int X, [In] int Y, [In] int Color, [In, MarshalAs(UnmanagedType.BStr)] string UserFont="");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        public virtual extern void TextureFont_DrawTextFontID([In, MarshalAs(UnmanagedType.BStr)] string text, [In] int X, [In] int Y, [In] int Color, [In] int fontid);
        /// <summary>
        /// textmatrix is passed by reference with In and Out, so the D3DMATRIX struct is copied to
        /// the callee and any change it makes is copied back into the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        public virtual extern void TextureFont_DrawTextEx([In, MarshalAs(UnmanagedType.BStr)] string text, [In, Out] ref DxVBLibA.D3DMATRIX textmatrix, [In] int Color, [In] int fontid);
        /// <summary>
        /// Unlike the other draw methods, this one takes its position as three floats. Both
        /// billboard scaling factors default to 1 when they are left out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        public virtual extern void TextureFont_DrawBillboardText([In, MarshalAs(UnmanagedType.BStr)] string text, [In] float X, [In] float Y, [In] float Z, [In] int Color, [In] int fontid, [In] float BillboardScalingX=1f, [In] float BillboardScalingY=1f);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000e)]
        public virtual extern void SETTINGS_SetTextureFilter([In] CONST_TV_TEXTUREFILTER TextureFilter);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        public virtual extern void Fonts_DeleteAllFonts();
    }

    /// <summary>
    /// Follows the same COM import pattern as the text class, this time for a texture store. Its
    /// members return plain ints, a TV_TEXTURE record, or nothing.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("318C1E6F-CDCD-4BBA-874B-508701D96BE1"), TypeLibType((short) 2)]
    public class TVTextureFactoryClass : _TVTextureFactory, TVTextureFactory
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        public virtual extern int Count();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        public virtual extern void DumpTextureListToDebug();
        /// <summary>
        /// Returns TV_TEXTURE by value, and the marshaler converts its BSTR fields Name and
        /// Filename into managed strings on the way back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        public virtual extern TV_TEXTURE GetTextureInfo([In] int TextureIndex);
        /// <summary>
        /// bGenerateNormalMap defaults to true and Amplitude to 1 when the caller leaves them out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        public virtual extern int LoadBumpTexture([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, MarshalAs(UnmanagedType.BStr)] string Name="", [In] bool bGenerateNormalMap=true, [In] float Amplitude=1f);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern void DeleteAll();
        /// <summary>
        /// Every parameter after Filename is optional: an omitted Width or Height is sent as -1,
        /// Colorkey as TV_COLORKEY_NO, and both flags as true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        public virtual extern int LoadTexture([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, MarshalAs(UnmanagedType.BStr)] string Name="", [In] int Width=-1, [In] int Height=-1, [In] CONST_TV_COLORKEY Colorkey=CONST_TV_COLORKEY.TV_COLORKEY_NO, [In] bool FilterTexture=true, [In] bool multialpha=true);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        public virtual extern void DeleteTexture([In] int Texture);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000c)]
        public virtual extern void SetTextureMode([In] CONST_TV_TEXTUREMODE depth);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000f)]
        public virtual extern int LoadCubeTexture([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In, MarshalAs(UnmanagedType.BStr)] string Name="", [In] int Size=-1);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030010)]
        public virtual extern int GetFreeTextureMemory();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030011)]
        public virtual extern int GetUsedTextureMemory();
        /// <summary>
        /// SaveAsDDSFormat defaults to false when the caller omits it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030012)]
        public virtual extern void SaveTexture([In, MarshalAs(UnmanagedType.BStr)] string Filename, [In] int Texture, [In] bool SaveAsDDSFormat=false);
    }

    /// <summary>
    /// The bound getters and SetMapSize use separate X and Y ints, while tile reads and writes use
    /// TV_TILEMAP_TILE records.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("0BC81621-9CE6-42E7-AF70-498176B535E4"), TypeLibType((short) 2)]
    public class TVTileMapClass : _TVTileMap, TVTileMap
    {
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030000)]
        public virtual extern int LBoundX();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030001)]
        public virtual extern int LBoundY();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        public virtual extern int UBoundX();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        public virtual extern int UBoundY();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        public virtual extern void SetMapSize([In] int X, [In] int Y);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern TV_TILEMAP_TILE GetTile([In] int X, [In] int Y);
        /// <summary>
        /// The tile is passed by ref with In and Out, so the struct is marshaled both ways and the
        /// callee may change the caller's copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        public virtual extern void SetTile([In] int X, [In] int Y, [In, Out] ref TV_TILEMAP_TILE Tile);
        /// <summary>
        /// Returns a bool from the COM side. BasePathBitmapParts is optional and defaults to an
        /// empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        public virtual extern bool LoadXML([In, MarshalAs(UnmanagedType.BStr)] string Location, [In, MarshalAs(UnmanagedType.BStr)] string BasePathBitmapParts="");
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        public virtual extern bool SaveXML([In, MarshalAs(UnmanagedType.BStr)] string Filename);
    }

    /// <summary>
    /// The attributes appear in a different order than on the other classes, which has no effect:
    /// the Guid is still the CLSID used when the class is created.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType((short) 2), Guid("E0484106-C472-47A3-AD73-A5486516DE0B")]
    public class TVViewportClass : _TVViewport, TVViewport
    {
        /// <summary>
        /// The window handle crosses as a 32-bit int in both directions, as GetHWND's return value
        /// and as SetHWND's argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030002)]
        public virtual extern int GetHWND();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030003)]
        public virtual extern void SetHWND([In] int Hwnd);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030004)]
        public virtual extern void SetAutoResize([In] bool EnableAutoresize);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030005)]
        public virtual extern void SetName([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// The return value is a BSTR, which the marshaler turns into a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030006)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetName();
        /// <summary>
        /// Camera is marshaled by reference as a COM interface pointer, so the callee may replace
        /// the caller's reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030007)]
        public virtual extern void SetCamera([In, Out, MarshalAs(UnmanagedType.Interface)] ref TVCamera Camera);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030008)]
        public virtual extern void Resize();
        /// <summary>
        /// Returns the camera as a COM interface pointer wrapped for managed use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x60030009)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern TVCamera GetCamera();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000a)]
        public virtual extern void SetTargetArea([In] int X, [In] int Y, [In] int Width, [In] int Height);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000b)]
        public virtual extern int GetViewportIndex();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime), DispId(0x6003000d)]
        public virtual extern void SetBackgroundColor([In] int backgroundcolor);
    }
}
