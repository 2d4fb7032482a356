/*
 * Declares value types that mirror COM records. Each uses sequential layout with Pack=4, so fields
 * sit in declaration order and are aligned to at most 4 bytes, and each Guid lets the marshaler
 * identify records held in SAFEARRAYs. Strings are BSTR pointers, and several Array fields are
 * declared as SAFEARRAYs of records. TV_JOYSTATE2 repeats all of TV_JOYSTATE's fields in the same
 * order before adding its own.
 */
namespace QualaLin
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("F60102DB-F15C-449B-BC98-CA0C8F8FB9CC"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_BITMAPPART
    {
        /// <summary>
        /// With Pack=4, the five ints fill offsets 0 to 19, and the Key BSTR pointer starts at
        /// offset 20.
        /// </summary>
        public int id;
        public int x1;
        public int y1;
        public int x2;
        public int y2;
        [MarshalAs(UnmanagedType.BStr)]
        public string Key;
    }

    [Guid("D019175C-A570-4C78-A4FF-377580C0D96C"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_BSPENTITY
    {
        public QualaLin.TV_VECTOR3 Origin;
        [MarshalAs(UnmanagedType.BStr)]
        public string ClassName;
        /// <summary>
        /// PropKeys and PropVals have no MarshalAs, so default Array marshaling applies. PropCount
        /// is a separate short that nothing here ties to their lengths.
        /// </summary>
        public Array PropKeys;
        public Array PropVals;
        public short PropCount;
    }

    [Guid("8A450C0D-DBA7-40F1-BC1E-509A4B759A16"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_COLLISIONRESULT
    {
        /// <summary>
        /// Two 12-byte TV_VECTOR3 values, then three floats and eight ints, give 24 + 12 + 32 = 68
        /// bytes in all.
        /// </summary>
        public QualaLin.TV_VECTOR3 collisionnormal;
        public QualaLin.TV_VECTOR3 collisionimpact;
        public float distance;
        public float U;
        public float v;
        public int faceindex;
        public int GroupIndex;
        public int hascollided;
        public int collidedobjecttype;
        public int entityid;
        public int MeshID;
        public int landscapeid;
        public int boneId;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), Guid("F5CC5CB4-146C-465E-AD2F-1DA7C9037240")]
    public struct TV_DRIVERSETTINGS
    {
        [MarshalAs(UnmanagedType.BStr)]
        public string DriverName;
        public int id;
        public short ModeCount;
        /// <summary>
        /// ModeFormat is a SAFEARRAY of TV_MODEFORMAT records, and ModeCount is stored separately
        /// from it.
        /// </summary>
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.TV_MODEFORMAT))]
        public Array ModeFormat;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), Guid("CEA57B27-6383-4BD5-9E36-24DC893893AE")]
    public struct TV_JOYSTATE
    {
        public int X;
        public int Y;
        public int Z;
        public int RotationX;
        public int RotationY;
        public int rotationz;
        public int Slider0;
        public int Slider1;
        public int PointOfView0;
        public int PointOfView1;
        public int PointOfView2;
        public int PointOfView3;
        /// <summary>
        /// ByValArray with SizeConst 0x20 embeds 32 bytes inline after the twelve ints, at offset
        /// 48. When this struct is marshaled to native code, the managed array must have 32
        /// elements.
        /// </summary>
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=0x20, ArraySubType=(UnmanagedType) 0x50)]
        public byte[] Buttons;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), Guid("1B2B443C-FEA1-4FF6-902D-E37570E39C50")]
    public struct TV_JOYSTATE2
    {
        public int X;
        public int Y;
        public int Z;
        public int RotationX;
        public int RotationY;
        public int rotationz;
        public int Slider0;
        public int Slider1;
        public int PointOfView0;
        public int PointOfView1;
        public int PointOfView2;
        public int PointOfView3;
        [MarshalAs(UnmanagedType.ByValArray, SizeConst=0x20, ArraySubType=(UnmanagedType) 0x50)]
        public byte[] Buttons;
        /// <summary>
        /// The extra fields begin after the 32-byte button block, at offset 80, so the first 80
        /// bytes have the same layout as TV_JOYSTATE.
        /// </summary>
        public int TorqueX;
        public int TorqueY;
        public int TorqueZ;
        public int ForceX;
        public int ForceY;
        public int ForceZ;
        public int AngularVelocityX;
        public int AngularVelocityY;
        public int AngularVelocityZ;
        public int vx;
        public int vy;
        public int vz;
        public int vslider0;
        public int vslider1;
        public int fslider0;
        public int fslider1;
        public int ax;
        public int ay;
        public int az;
        public int arx;
        public int ary;
        public int arz;
        public int aslider0;
        public int aslider1;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), Guid("A6516F20-4D0D-438B-A070-27E1A85F1E66")]
    public struct TV_KEYBUFFER
    {
        /// <summary>
        /// Data is a SAFEARRAY of TV_KEYDATA records.
        /// </summary>
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.TV_KEYDATA))]
        public Array Data;
    }

    [StructLayout(LayoutKind.Sequential, Pack=4), Guid("2D77ABA2-A213-4B03-8945-11604732A76E")]
    public struct TV_KEYDATA
    {
        /// <summary>
        /// Pressed and Released are 16-bit shorts that together fill offsets 0 to 3, ahead of Key.
        /// </summary>
        public short Pressed;
        public short Released;
        public QualaLin.CONST_TV_KEY Key;
    }

    [Guid("980A56BA-9FA4-4E8E-B6B8-08FF599B7D2E"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_MODEFORMAT
    {
        public int Width;
        public int Height;
        public int Format;
    }

    [Guid("11E80C0A-CD50-4571-8661-8714C30E6574"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_PLANE
    {
        /// <summary>
        /// Normal uses DxVBLibA.D3DVECTOR rather than TV_VECTOR3, and Dist follows it.
        /// </summary>
        public DxVBLibA.D3DVECTOR Normal;
        public float Dist;
    }

    [Guid("6EA63679-57B1-425B-A61E-15F53F0DD16B"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_RASTERSTATUS
    {
        /// <summary>
        /// Pack=4 inserts 2 padding bytes after the short, so curScanline sits at offset 4 and the
        /// struct is 8 bytes long.
        /// </summary>
        public short inVBlank;
        public int curScanline;
    }

    [Guid("FCE757C5-EC80-4B07-AF59-923ABCF74C9A"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_RETURNFACE
    {
        public int VertexCount;
        /// <summary>
        /// VertexIdNumbers has no MarshalAs, whereas VertexPosition is declared as a SAFEARRAY of
        /// TV_VECTOR3 records.
        /// </summary>
        public Array VertexIdNumbers;
        [MarshalAs(UnmanagedType.SafeArray, SafeArraySubType=VarEnum.VT_RECORD, SafeArrayUserDefinedSubType=typeof(QualaLin.TV_VECTOR3))]
        public Array VertexPosition;
        public short FaceDisabled;
        public int textureid;
        public int materialid;
    }

    [Guid("6104238E-0206-4941-BAD0-BC23EE41128B"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_TEXTURE
    {
        /// <summary>
        /// Actived is a short, so after padding the Name pointer that follows starts at offset 4.
        /// </summary>
        public short Actived;
        [MarshalAs(UnmanagedType.BStr)]
        public string Name;
        [MarshalAs(UnmanagedType.BStr)]
        public string Filename;
        public int Width;
        public int Height;
        public int Size;
        public short bitdepth;
        public short colorkeyed;
        public QualaLin.CONST_TV_TEXTURETYPE TextureType;
    }

    [Guid("986BD062-CCD2-4AF1-8958-5B32D6C71602"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_TILEMAP_TILE
    {
        /// <summary>
        /// Four ints make a 16-byte record, which SetTile takes by ref and GetTile returns by
        /// value.
        /// </summary>
        public int PartId;
        public int Flip;
        public int Collision;
        public int User;
    }

    [Guid("2A5E719F-5820-407D-9044-ACBB2E492054"), StructLayout(LayoutKind.Sequential, Pack=4)]
    public struct TV_VECTOR3
    {
        /// <summary>
        /// Three floats make 12 bytes with no padding. TV_COLLISIONRESULT embeds two of these at
        /// its start.
        /// </summary>
        public float X;
        public float Y;
        public float Z;
    }
}
