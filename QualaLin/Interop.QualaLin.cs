/*
 * Declares the managed side of a COM interop boundary for a native library: sequential structs
 * packed to 4 bytes, int-valued enums passed across the boundary, a COM class whose methods run in
 * the native object, and a callback delegate. Struct fields marked BStr or SafeArray are converted
 * by the interop marshaller on each crossing, so they are not blittable and cost a copy per call.
 * TVAIClass is the only type with behavior here; its methods take vectors and interfaces by
 * reference, so results can come back through parameters as well as return values.
 */
namespace QualaLin
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// Four consecutive 4-byte floats with no padding, so the struct is 16 bytes and field order
    /// must match the native layout exactly.
    /// </summary>
    [Guid("D5F898E1-4FE9-45C1-AAB7-A15AD52AD181"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct CameraGravity
    {
        public float X;
        public float Y;
        public float Z;
        public float ang;
    }

    /// <summary>
    /// Each value is a distinct single bit, so several kinds can be OR-ed into one mask, e.g.
    /// TV_COLLIDE_MESH | TV_COLLIDE_ACTOR gives 0x21.
    /// </summary>
    [Guid("1E0FEAC2-9224-41B7-833B-B9574A88DF0E")]
    public enum CONST_TV_OBJECT_TYPE
    {
        TV_COLLIDE_MESH = 1,
        TV_COLLIDE_TERRAIN = 2,
        TV_COLLIDE_LANDSCAPE = 4,
        TV_COLLIDE_BSPTREE = 8,
        TV_COLLIDE_OCTREE = 0x10,
        TV_COLLIDE_ACTOR = 0x20,
        TV_COLLIDE_PHYSICOBJECT = 0x40,
        TV_COLLIDE_ACTOR2 = 0x80
    }

    [Guid("09733082-E73E-43EA-97D8-A10892680B47")]
    public enum CONST_TV_PARTICLECHANGE
    {
        TV_CHANGE_ALPHA = 1,
        TV_CHANGE_COLOR = 2,
        TV_CHANGE_NO = 3
    }

    [Guid("1BE9C179-A76D-4EAA-A803-478F82A577AD")]
    public enum CONST_TV_PARTICLE_PRESET
    {
        TV_PARTICLE_EXPLOSION = 3,
        TV_PARTICLE_EXPLOSIONUP = 8
    }

    /// <summary>
    /// The first three values share the low two bits and are not independent flags, while the
    /// values from 4 up to 0x80 are single bits that can be combined with one of them, e.g.
    /// TV_UPDATE_BOTH | TV_UPDATE_GENERATOR gives 6.
    /// </summary>
    [Guid("F0A3DF7F-C3D0-41B4-94C2-6A9C6F4C8C92")]
    public enum CONST_TV_PARTICLEUPDATE
    {
        TV_UPDATE_ACTIVE = 0,
        TV_UPDATE_NON_ACTIVE = 1,
        TV_UPDATE_BOTH = 2,
        TV_UPDATE_GENERATOR = 4,
        TV_UPDATE_RANDOM_GENERATOR = 8,
        TV_UPDATE_FOLLOW_LANDSCAPE = 0x10,
        TV_UPDATE_BOUNCE_ON_LANDSCAPE = 0x20,
        TV_UPDATE_BOUNCE_ON_Y0_PLANE = 0x40,
        TV_UPDATE_BOUNCE_ON_CUSTOM_PLANE = 0x80
    }

    [Guid("FC74FE67-F60B-4A14-9B65-E6B05CA80B09")]
    public enum CONST_TV_PATHTYPE
    {
        TV_PATH_LINEAR = 0,
        TV_PATH_QUADRATICBEZIER = 1,
        TV_PATH_CUBICBEZIER = 2,
        TV_PATH_SPLINE = 3
    }

    /// <summary>
    /// Declaration order does not matter; only the explicit values 1 to 5 reach the native side.
    /// </summary>
    [Guid("CDAED508-9BF8-44F0-A69E-3E6B2D79FCAB")]
    public enum CONST_TV_PRIMITIVETYPE
    {
        TV_TRIANGLESTRIP = 5,
        TV_TRIANGLELIST = 4,
        TV_LINELIST = 2,
        TV_LINESTRIP = 3,
        TV_POINTLIST = 1
    }

    [Guid("3690C884-0860-4D8D-8CFE-9B53AEF4C36B")]
    public enum CONST_TV_SHADEMODE
    {
        TV_SHADEMODE_FLAT = 1,
        TV_SHADEMODE_GOURAUD = 2,
        TV_SHADEMODE_PHONG = 3
    }

    /// <summary>
    /// Values run sequentially from 1 to 17 and are not bit flags: OR-ing two of them yields
    /// another member, e.g. BOUNDINGBOX | BOUNDINGSPHERE gives 3, which is ACCURATETESTING.
    /// </summary>
    [Guid("FFCD8409-548F-4CDF-A68C-E17D6E60C4B7")]
    public enum CONST_TV_TESTTYPE
    {
        TV_TESTTYPE_BOUNDINGBOX = 1,
        TV_TESTTYPE_BOUNDINGSPHERE = 2,
        TV_TESTTYPE_ACCURATETESTING = 3,
        TV_TESTTYPE_MDL_HITBOXES = 4,
        TV_TESTTYPE_FASTEST = 5, TV_TESTTYPE_FASTEXACT = 6, TV_TESTTYPE_PERFECT = 7, TV_TESTTYPE_UV = 8, TV_TESTTYPE_FIRSTCONTACT = 9, TV_TESTTYPE_TRANSFORMED = 10, TV_TESTTYPE_SPHERE_POINT = 11, TV_TESTTYPE_BOUND = 12,
        TV_COLLISION_BOUNDINGBOX = 13, TV_COLLISION_LINE = 14, TV_COLLISIONTYPE_FACE = 15, TV_PICK_BOUND = 16, TV_PICK_GEOMETRY = 17
    }

    [Guid("F4318B72-7D08-48A3-90AD-BAB09F856ABF")]
    public enum CONST_TV_TEXTUREFILTER
    {
        TV_FILTER_NEARESTPOINT = 0,
        TV_FILTER_BILINEAR = 1,
        TV_FILTER_TRILINEAR = 2,
        TV_FILTER_ANISOTROPIC = 3,
        TV_FILTER_FLATCUBIC = 4,
        TV_FILTER_GAUSSIANCUBIC = 5,
        TV_FILTER_NONE = 6
    }

    [Guid("A6BDE2D6-A5A9-4E24-BB40-42A95478902F")]
    public enum CONST_TV_TEXTUREMOD
    {
        TV_TEXTUREMOD_USECURRENTCOORDS = 0,
        TV_TEXTUREMOD_USECAMERAPOSITION = 1,
        TV_TEXTUREMOD_USECAMERANORMAL = 2
    }

    [Guid("730FB27A-A1BA-442C-8A15-D2FBA381DB19")]
    public enum CONST_TV_TEXTUREMODE
    {
        TV_TEXTUREMODE_16BITS = 0,
        TV_TEXTUREMODE_32BITS = 1,
        TV_TEXTUREMODE_COMPRESSED = 2,
        TV_TEXTUREMODE_BETTER = 3,
        TV_TEXTUREMODE_PALETTIZED8BITS = 4
    }

    /// <summary>
    /// Values are single bits starting at 2, so no member has value 0 or 1, and sides can be
    /// combined, e.g. TOP | LEFT gives 0x0A.
    /// </summary>
    [Guid("4BB37FC2-CD44-4C44-99C1-B07B23431706")]
    public enum CONST_TV_TILEMAP_COLLISION
    {
        TV_TILEMAP_COLLISION_TOP = 2,
        TV_TILEMAP_COLLISION_BOTTOM = 4,
        TV_TILEMAP_COLLISION_LEFT = 8,
        TV_TILEMAP_COLLISION_RIGHT = 0x10,
        TV_TILEMAP_COLLISION_TOPLEFT_BOTTOMRIGHT = 0x20,
        TV_TILEMAP_COLLISION_BOTTOMLEFT_TOPRIGHT = 0x40
    }

    /// <summary>
    /// Contains a BSTR and a SAFEARRAY, so the marshaller converts it field by field and it cannot
    /// be pinned and passed as raw memory.
    /// </summary>
    [Guid("BB33DB05-490C-4824-B7E8-BC1D07DD0F33"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MDLBodyPart
    {
        /// <summary>
        /// Stored separately from SubModels; nothing here ties this count to the array's actual
        /// length.
        /// </summary>
        public short NumSubModels;

        /// <summary>
        /// Marshalled as a SAFEARRAY of VT_RECORD elements whose record type is MDLSubModel, so
        /// every element must be an MDLSubModel for the conversion to succeed.
        /// </summary>
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.MDLSubModel))]
        public Array SubModels;

        /// <summary>
        /// Converted to and from a BSTR at the boundary.
        /// </summary>
        [MarshalAs(UnmanagedType.BStr)]
        public string BodyPartName;
    }

    /// <summary>
    /// Each array field travels with its own short count field, and the arrays are SAFEARRAYs of
    /// the record types named in their attributes.
    /// </summary>
    [Guid("66EEAD84-577B-46D6-BCDB-EEC01978A715"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MDLModelInfo
    {
        /// <summary>
        /// Declared with an enum type, so it is marshalled as that enum's underlying integer.
        /// </summary>
        public QualaLin.CONST_TV_MODEL_TYPE ModelType;
        public short NumSequences;

        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.MDLSequenceDesc))]
        public Array Sequences;

        /// <summary>
        /// Count for BodyParts, which follows it in layout; each element is an MDLBodyPart that
        /// itself carries a nested SAFEARRAY.
        /// </summary>
        public short NumBodyPart;

        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.MDLBodyPart))]
        public Array BodyParts;

        public short NumBoneControllers;
        public short MouthController;
    }

    /// <summary>
    /// With Pack=4, NumFrames sits at offset 0, two padding bytes follow, FPS sits at offset 4, and
    /// the BSTR pointer comes after it.
    /// </summary>
    [Guid("339AA913-6ACA-443E-ADD9-B2B689FFDC39"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MDLSequenceDesc
    {
        public short NumFrames;
        public float FPS;

        [MarshalAs(UnmanagedType.BStr)]
        public string Name;
    }

    [Guid("22E124CB-3B3C-4961-ADE8-10A1B9611C89"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct MDLSubModel
    {
        [MarshalAs(UnmanagedType.BStr)]
        public string ModelName;

        public short NumMeshes;
    }

    /// <summary>
    /// Two 4-byte ints, 8 bytes in total, laid out X then Y.
    /// </summary>
    [Guid("47B7D379-F961-4C8C-8603-AB9B431E33B4"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct POINTAPI
    {
        public int X;
        public int Y;
    }

    /// <summary>
    /// Each member's value equals its sample count, so TV3D_MULTISAMPLE_16_SAMPLES is 0x10, which
    /// is 16, and NONE is 0.
    /// </summary>
    [Guid("B38DF0D8-09F4-4A53-9A19-269FF5268CA3")]
    public enum TV3D_CONST_MULTISAMPLE_TYPE
    {
        TV3D_MULTISAMPLE_10_SAMPLES = 10,
        TV3D_MULTISAMPLE_11_SAMPLES = 11,
        TV3D_MULTISAMPLE_12_SAMPLES = 12,
        TV3D_MULTISAMPLE_13_SAMPLES = 13,
        TV3D_MULTISAMPLE_14_SAMPLES = 14,
        TV3D_MULTISAMPLE_15_SAMPLES = 15,
        TV3D_MULTISAMPLE_16_SAMPLES = 0x10,
        TV3D_MULTISAMPLE_2_SAMPLES = 2,
        TV3D_MULTISAMPLE_3_SAMPLES = 3,
        TV3D_MULTISAMPLE_4_SAMPLES = 4,
        TV3D_MULTISAMPLE_5_SAMPLES = 5,
        TV3D_MULTISAMPLE_6_SAMPLES = 6,
        TV3D_MULTISAMPLE_7_SAMPLES = 7,
        TV3D_MULTISAMPLE_8_SAMPLES = 8,
        TV3D_MULTISAMPLE_9_SAMPLES = 9,
        TV3D_MULTISAMPLE_NONE = 0
    }

    /// <summary>
    /// Each value equals the edge length in pixels, e.g. 0x100 is 256 for TV_TEXGEN_256x256.
    /// </summary>
    [Guid("EA369FB8-867E-4749-95B1-14AEC5D6A1B7")]
    public enum CONST_TV_TEXGENRESOLUTION
    {
        TV_TEXGEN_16x16 = 0x10,
        TV_TEXGEN_32x32 = 0x20,
        TV_TEXGEN_64x64 = 0x40,
        TV_TEXGEN_128x128 = 0x80,
        TV_TEXGEN_256x256 = 0x100,
        TV_TEXGEN_512x512 = 0x200,
        TV_TEXGEN_1024x1024 = 0x400,
        TV_TEXGEN_2048x2048 = 0x800
    }

    [Guid("E83E5592-700C-4C16-86B1-A34219A62C95")]
    public enum CONST_TV_TEXTURETYPE
    {
        TV_TEXTURE_NORMAL = 0,
        TV_TEXTURE_BUMPMAP = 1,
        TV_TEXTURE_CUBICMAP = 2,
        TV_TEXTURE_RENDERSURFACE = 3
    }

    [Guid("95771C75-750F-4D19-A7B2-3517352AD266")]
    public enum CONST_TV_ROTATIONAXIS
    {
        TV_ROTATION_OPENGLCOORDINATES = 0,
        TV_ROTATION_DIRECTXCOORDINATES = 1
    }

    [Guid("B090D9B6-D520-4A2F-ABF3-BDD208B8904E")]
    public enum CONST_TV_TEXT_DIRECTION
    {
        TV_TEXT_DIRECTION_LEFTRIGHT = 1,
        TV_TEXT_DIRECTION_RIGHTLEFT = 2,
        TV_TEXT_DIRECTION_UPDOWN = 3,
        TV_TEXT_DIRECTION_DOWNUP = 4
    }

    [Guid("FE362249-44AB-4B0D-8879-8BD369470800")]
    public enum CONST_TV_RENDERMODE
    {
        TV_POINT = 1,
        TV_LINE = 2,
        TV_SOLID = 3
    }

    [Guid("E3710C91-03AC-4049-BBD7-12CCCEEF2671")]
    public enum CONST_TV_VERTEXTYPE
    {
        TV_COLOR_VERTEX = 530,
        TV_NON_LIT_VERTEX = 530,
        TV_NORMAL_VERTEX = 530
    }

    [Guid("1950D3D2-C266-44B3-B174-76A69A27BF9E")]
    public enum CONST_TV_WATERMARKPLACE
    {
        TV_WATERMARK_LEFTBOTTOM = 3,
        TV_WATERMARK_RIGHTBOTTOM = 1,
        TV_WATERMARK_TOPLEFT = 0,
        TV_WATERMARK_TOPRIGHT = 2
    }

    /// <summary>
    /// Because of ComImport, constructing it creates the COM object registered under this class
    /// Guid, and every method is an extern stub the runtime forwards to that object. The DispId
    /// values identify members for late-bound calls through the implemented interfaces.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("534FADDF-2CED-4902-8D91-B9A891884E3F")]
    public class TVAIClass : _TVAI, TVAI
    {
        /// <summary>
        /// Passed by reference with In and Out, so the native side receives the caller's vector and
        /// may write a changed value back into it.
        /// </summary>
        [DispId(0x60030000), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void AddNode([In][Out] ref DxVBLibA.D3DVECTOR Position);
        [DispId(0x60030003), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void CreateAIGraph();
        /// <summary>
        /// The file name crosses the boundary as a BSTR, as does the one passed to ImportGraph.
        /// </summary>
        [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ExportGraph([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        /// <summary>
        /// Both endpoints are passed by reference; the found path is delivered through
        /// ret_StorePath, and the bool return reports the outcome separately from that parameter.
        /// </summary>
        [DispId(0x60030005), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern bool FindPath([In][Out] ref DxVBLibA.D3DVECTOR StartLine, [In][Out] ref DxVBLibA.D3DVECTOR EndLine, [In][Out][MarshalAs(UnmanagedType.Interface)] ref QualaLin.TVPath ret_StorePath);
        /// <summary>
        /// The BSP tree crosses as a COM interface pointer by reference, so the callee can also
        /// replace the reference the caller holds.
        /// </summary>
        [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ImportFromBSP([In][Out][MarshalAs(UnmanagedType.Interface)] ref QualaLin.TVBSPTree BSP);
        [DispId(0x60030007), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void ImportGraph([In][MarshalAs(UnmanagedType.BStr)] string Filename);
        [DispId(0x60030009), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetFindPathParameters([In] float fResearchRadius, [In] float fMaxChangeAltitude);
        [DispId(0x6003000b), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern int GetNodeCount();
        /// <summary>
        /// Returns the vector by value, so the caller gets its own copy rather than a reference
        /// into native storage.
        /// </summary>
        [DispId(0x6003000c), MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern DxVBLibA.D3DVECTOR GetNode([In] int index);
    }

    /// <summary>
    /// All nine parameters are ref with In and Out, so values the handler assigns to velocity,
    /// color, lifetime or texture index are seen by its caller after the handler returns.
    /// ComVisible(false) keeps the delegate type itself out of COM exposure.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __TVParticleSystem_NewParticleEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocX, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocY, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocZ, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorR, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorG, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorB, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorA, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float LifeTime, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int TextureIndex);
    
    /// <summary>
    /// Two states, with 0 for playing, so a default-initialized value of this type reads as
    /// ffePlaying.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("322E2374-3D95-4E03-AD8A-633281655226")]
    public enum eEffectStatusType
    {
        ffePlaying = 0,
        ffeStopped = 1,
    }
}
