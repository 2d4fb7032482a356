/*
 * Declares the integer-backed enumerations that name option values for angles, billboards,
 * blending, culling, depth buffers, fog, keys, landscapes, licenses, meshes and models. Each enum
 * carries a GUID through System.Runtime.InteropServices, so it keeps one fixed identity when
 * exposed to COM. No methods or state live here: the types only fix which integer each name stands
 * for, so callers and COM clients pass the same numbers. A member without an explicit value takes
 * the previous value plus one, starting at zero, so reordering or inserting such members changes
 * what gets sent.
 */
namespace QualaLin
{
    using System.Runtime.InteropServices;
    using System;
    using DxVBLibA;

    /// <summary>
    /// GuidAttribute fixes the identity COM sees for this enum. Editing the string gives the type a
    /// new identity, and every enum in this namespace carries its own distinct GUID.
    /// </summary>
    [Guid("FB793426-EE45-4573-98B3-EAC41B5C5E96")]
    public enum CONST_TV_ANGLE
    {
        /// <summary>
        /// TV_ANGLE_RADIAN is 0, so an unset field or default(CONST_TV_ANGLE) means radians;
        /// TV_ANGLE_DEGREE is 1.
        /// </summary>
        TV_ANGLE_RADIAN,
        TV_ANGLE_DEGREE
    }

    [Guid("A3CD28DB-6EB9-405C-99F6-138BC0E9B16E")]
    public enum CONST_TV_BILLBOARDTYPE
    {
        TV_BILLBOARD_FREEROTATION,
        TV_BILLBOARD_YAXIS,
        TV_BILLBOARD_NOROTATION
    }

    [Guid("63FE42FB-F02C-4939-8677-EE58FCD1A479")]
    public enum CONST_TV_BLENDINGMODE
    {
        /// <summary>
        /// TV_BLEND_NO takes 0 and the later members count up to TV_BLEND_ADDALPHA = 4, so a
        /// zero-initialized field means no blending.
        /// </summary>
        TV_BLEND_NO,
        TV_BLEND_ALPHA,
        TV_BLEND_ADD,
        TV_BLEND_COLOR,
        TV_BLEND_ADDALPHA
    }

    [Guid("BFC93F57-14DA-4256-A2AE-8DE5DDA57937")]
    public enum CONST_TV_COLLISIONOBJECTTYPE
    {
        TV_OBJECT_MESH,
        TV_OBJECT_ACTOR2,
        TV_OBJECT_LANDSCAPE
    }

    [Guid("EC29E887-04DA-4DCF-9621-95BA5FF56E0C")]
    public enum CONST_TV_COLORKEY
    {
        /// <summary>
        /// TV_COLORKEY_NO is the only zero member. The enum is int-backed, so the other literals
        /// are written as negative numbers; compare them as ints.
        /// </summary>
        TV_COLORKEY_NO = 0,
        TV_COLORKEY_WHITE = -1,
        TV_COLORKEY_BLACK = -16777216,
        TV_COLORKEY_BLUE = -16776961,
        TV_COLORKEY_RED = -65536,
        TV_COLORKEY_GREEN = -16711936,
        TV_COLORKEY_YELLOW = -256,
        TV_COLORKEY_MAGENTA = -65281,
        TV_COLORKEY_CYAN = -16711681,
        TV_COLORKEY_USE_ALPHA_CHANNEL = -327764
    }

    [Guid("B11959B7-5308-45AB-A1E5-608C62AEE4BE")]
    public enum CONST_TV_CULLING
    {
        /// <summary>
        /// No member is 0, so an unset field of this type holds a value with no name and
        /// Enum.IsDefined returns false for it. The same holds for the other enums here whose
        /// explicit values skip zero.
        /// </summary>
        TV_FRONT_CULL = 3,
        TV_BACK_CULL = 2,
        TV_DOUBLESIDED = 1
    }

    [Guid("C6B61F16-1E69-4303-8517-BBEE4C65770F")]
    public enum CONST_TV_CURVE
    {
        TV_CURVE_LOW,
        TV_CURVE_NORMAL,
        TV_CURVE_HIGH
    }

    [Guid("B7AC561B-4454-46FC-AD7F-578D815232EB")]
    public enum CONST_TV_DEPTHBUFFER
    {
        TV_ZBUFFER = 1,
        TV_WBUFFER = 2
    }

    [Guid("036CA844-F2B6-4925-9E5C-B2E879E241ED")]
    public enum CONST_TV_DEPTHMODE
    {
        TV_DEPTHBUFFER_BESTBUFFER,
        TV_DEPTHBUFFER_16BITS,
        TV_DEPTHBUFFER_24BITS,
        TV_DEPTHBUFFER_24BITS_8STENCILBITS,
        /// <summary>
        /// The implicit members run 0, 1, 2, 3, so TV_DEPTHBUFFER_24BITS_8STENCILBITS is also 3 and
        /// shares its value with TV_DEPTHBUFFER_32BITS. A switch cannot tell the two apart, and
        /// case labels for both would not compile.
        /// </summary>
        TV_DEPTHBUFFER_32BITS = 3
    }

    [Guid("F85ADFC7-5A25-4113-988B-52B2B2053BFD")]
    public enum CONST_TV_DETAILMAP_MODE
    {
        /// <summary>
        /// Values are explicit and not in declaration order (4, 5, 7, 8, 10 when sorted), and none
        /// is 0.
        /// </summary>
        TV_DETAILMAP_ADD = 7,
        TV_DETAILMAP_ADDSIGNED = 8,
        TV_DETAILMAP_MODULATE = 4,
        TV_DETAILMAP_MODULATE2X = 5,
        TV_DETAILMAP_SUBTRACT = 10
    }

    [Guid("C476485E-FA52-416D-8992-511AF33C1863")]
    public enum CONST_TV_EFFECT_TYPE
    {
        tv_ALL = 0,
        tv_CONDITION = 4,
        tv_CONSTANTFORCE = 1,
        tv_CUSTOMFORCE = 5,
        /// <summary>
        /// tv_HARDWARE is 255, well apart from the 0 to 5 range the other effect types use.
        /// </summary>
        tv_HARDWARE = 0xff,
        tv_PERIODIC = 3,
        tv_RAMPFORCE = 2
    }

    [Guid("3B55E087-5AA8-4E17-BAF3-12D1681D28D7")]
    public enum CONST_TV_EMITTORMOVEMODE
    {
        TV_EMITTOR_LERP,
        TV_EMITTOR_NOLERP
    }

    [Guid("A4182A82-136B-42FF-859D-114E856A3CB5")]
    public enum CONST_TV_ENVMAPFACE
    {
        /// <summary>
        /// Negative faces are even and positive faces odd, so value = 2 * axis + (positive ? 1 : 0)
        /// with X = 0, Y = 1, Z = 2; for example TV_FACE_POSITIVEZ = 2 * 2 + 1 = 5.
        /// </summary>
        TV_FACE_POSITIVEX = 1,
        TV_FACE_NEGATIVEX = 0,
        TV_FACE_POSITIVEY = 3,
        TV_FACE_NEGATIVEY = 2,
        TV_FACE_POSITIVEZ = 5,
        TV_FACE_NEGATIVEZ = 4
    }

    [Guid("992213F1-A028-47FA-91A8-B73F954F5BC5")]
    public enum CONST_TV_FLIP
    {
        TV_FLIP_NONE,
        TV_FLIP_X,
        TV_FLIP_Y,
        TV_FLIP_XY
    }

    [Guid("04CE3C0F-AFA0-4ADA-806F-2EB568C4081D")]
    public enum CONST_TV_FOG
    {
        /// <summary>
        /// TV_FOG_LINEAR is listed first but has value 3; the defined values are 1 to 3 and none is
        /// 0.
        /// </summary>
        TV_FOG_LINEAR = 3,
        TV_FOG_EXP = 1,
        TV_FOG_EXP2 = 2
    }

    [Guid("1824B728-955D-4A72-81D6-D8078F34C6DA")]
    public enum CONST_TV_FOGTYPE
    {
        TV_FOGTYPE_PIXEL,
        TV_FOGTYPE_RANGE,
        TV_FOGTYPE_VERTEX
    }

    [Guid("5A4FD6F5-954A-4E5E-94ED-D6ACB46EDB85")]
    public enum CONST_TV_JOYSTICK_DATAFORMAT
    {
        /// <summary>
        /// The two formats are 3 and 4, so no member is 0 or 1.
        /// </summary>
        eDIJoyStick1 = 3,
        eDIJoyStick2 = 4
    }

    [Guid("1FEC425A-1CFB-454E-B6B0-76C624BF6981")]
    public enum CONST_TV_KEY
    {
        /// <summary>
        /// Digit keys are not their digit: TV_KEY_1 through TV_KEY_9 are 2 through 10 and TV_KEY_0
        /// is 11. For 1 to 9 the digit is value - 1, so TV_KEY_5 = 6 gives 5, but TV_KEY_0 needs
        /// its own case.
        /// </summary>
        TV_KEY_0 = 11,
        TV_KEY_1 = 2,
        TV_KEY_2 = 3,
        TV_KEY_3 = 4,
        TV_KEY_4 = 5,
        TV_KEY_5 = 6,
        TV_KEY_6 = 7,
        TV_KEY_7 = 8,
        TV_KEY_8 = 9,
        TV_KEY_9 = 10,
        /// <summary>
        /// Letters are not contiguous (A = 30, B = 48, C = 46), so loops or arithmetic over A to Z
        /// cannot step by one.
        /// </summary>
        TV_KEY_A = 30,
        TV_KEY_ABNT_C1 = 0x73,
        TV_KEY_ABNT_C2 = 0x7e,
        TV_KEY_ADD = 0x4e,
        TV_KEY_APOSTROPHE = 40,
        TV_KEY_APPS = 0xdd,
        TV_KEY_AT = 0x91,
        TV_KEY_AX = 150,
        TV_KEY_B = 0x30,
        TV_KEY_BACKSPACE = 14,
        TV_KEY_BACKSLASH = 0x2b,
        TV_KEY_C = 0x2e,
        TV_KEY_CALCULATOR = 0xa1,
        TV_KEY_CAPITAL = 0x3a,
        /// <summary>
        /// Several names share a value, as CAPITAL and CAPSLOCK both being 0x3a. Comparisons treat
        /// such names as equal, and Enum.ToString returns just one of the shared names, without a
        /// set rule for which.
        /// </summary>
        TV_KEY_CAPSLOCK = 0x3a,
        TV_KEY_CIRCUMFLEX = 0x90,
        TV_KEY_COLON = 0x92,
        TV_KEY_COMMA = 0x33,
        TV_KEY_CONVERT = 0x79,
        TV_KEY_D = 0x20,
        TV_KEY_DECIMAL = 0x53,
        TV_KEY_DELETE = 0xd3,
        TV_KEY_DIVIDE = 0xb5,
        TV_KEY_DOWN = 0xd0,
        TV_KEY_DOWNARROW = 0xd0,
        TV_KEY_E = 0x12,
        TV_KEY_END = 0xcf,
        TV_KEY_EQUALS = 13,
        TV_KEY_ESCAPE = 1,
        TV_KEY_F = 0x21,
        TV_KEY_F1 = 0x3b,
        TV_KEY_F2 = 60,
        TV_KEY_F3 = 0x3d,
        TV_KEY_F4 = 0x3e,
        TV_KEY_F5 = 0x3f,
        TV_KEY_F6 = 0x40,
        TV_KEY_F7 = 0x41,
        TV_KEY_F8 = 0x42,
        TV_KEY_F9 = 0x43,
        TV_KEY_F10 = 0x44,
        TV_KEY_F11 = 0x57,
        TV_KEY_F12 = 0x58,
        TV_KEY_F13 = 100,
        TV_KEY_F14 = 0x65,
        TV_KEY_F15 = 0x66,
        TV_KEY_G = 0x22,
        TV_KEY_GRAVE = 0x29,
        TV_KEY_H = 0x23,
        TV_KEY_HOME = 0xc7,
        TV_KEY_I = 0x17,
        TV_KEY_INSERT = 0xd2,
        TV_KEY_J = 0x24,
        TV_KEY_K = 0x25,
        TV_KEY_KANA = 0x70,
        TV_KEY_KANJI = 0x94,
        TV_KEY_L = 0x26,
        TV_KEY_ALT_LEFT = 0x38,
        TV_KEY_LEFTBRACKET = 0x1a,
        TV_KEY_LEFTCONTROL = 0x1d,
        TV_KEY_LEFT = 0xcb,
        TV_KEY_LEFTARROW = 0xcb,
        TV_KEY_LEFTMENU = 0x38,
        TV_KEY_LEFTSHIFT = 0x2a,
        TV_KEY_LEFTWINDOWS = 0xdb,
        TV_KEY_M = 50,
        TV_KEY_MAIL = 0xec,
        TV_KEY_MEDIASELECT = 0xed,
        TV_KEY_MEDIASTOP = 0xa4,
        TV_KEY_MINUS = 12,
        TV_KEY_MULTIPLY = 0x37,
        TV_KEY_MUTE = 160,
        TV_KEY_MYCOMPUTER = 0xeb,
        TV_KEY_N = 0x31,
        TV_KEY_NEXT = 0xd1,
        TV_KEY_NEXTTRACK = 0x99,
        TV_KEY_NOCONVERT = 0x7b,
        TV_KEY_NUMLOCK = 0x45,
        TV_KEY_NUMPAD0 = 0x52,
        TV_KEY_NUMPAD1 = 0x4f,
        TV_KEY_NUMPAD2 = 80,
        TV_KEY_NUMPAD3 = 0x51,
        TV_KEY_NUMPAD4 = 0x4b,
        TV_KEY_NUMPAD5 = 0x4c,
        TV_KEY_NUMPAD6 = 0x4d,
        TV_KEY_NUMPAD7 = 0x47,
        TV_KEY_NUMPAD8 = 0x48,
        TV_KEY_NUMPAD9 = 0x49,
        TV_KEY_NUMPADCOMMA = 0xb3,
        TV_KEY_NUMPADENTER = 0x9c,
        TV_KEY_NUMPADEQUALS = 0x8d,
        TV_KEY_NUMPADMINUS = 0x4a,
        TV_KEY_NUMPADPERIOD = 0x53,
        TV_KEY_NUMPADPLUS = 0x4e,
        TV_KEY_NUMPADSLASH = 0xb5,
        TV_KEY_NUMPADSTAR = 0x37,
        TV_KEY_O = 0x18,
        TV_KEY_OEM_102 = 0x56,
        TV_KEY_P = 0x19,
        TV_KEY_PAUSE = 0xc5,
        TV_KEY_PERIOD = 0x34,
        TV_KEY_PAGEDOWN = 0xd1,
        TV_KEY_PAGEUP = 0xc9,
        TV_KEY_PLAYPAUSE = 0xa2,
        TV_KEY_POWER = 0xde,
        /// <summary>
        /// TV_KEY_PREVTRACK shares 0x90 with TV_KEY_CIRCUMFLEX, so a check for one also matches the
        /// other.
        /// </summary>
        TV_KEY_PREVTRACK = 0x90,
        TV_KEY_PRIOR = 0xc9,
        TV_KEY_Q = 0x10,
        TV_KEY_R = 0x13,
        TV_KEY_ALT_RIGHT = 0xb8,
        TV_KEY_RIGHTBRACKET = 0x1b,
        TV_KEY_RCONTROL = 0x9d,
        TV_KEY_RETURN = 0x1c,
        TV_KEY_RIGHT = 0xcd,
        TV_KEY_RIGHTARROW = 0xcd,
        TV_KEY_RIGHTMENU = 0xb8,
        TV_KEY_RIGHTSHIFT = 0x36,
        TV_KEY_RWIN = 220,
        TV_KEY_S = 0x1f,
        TV_KEY_SCROLL = 70,
        TV_KEY_SEMICOLON = 0x27,
        TV_KEY_SLASH = 0x35,
        TV_KEY_SLEEP = 0xdf,
        TV_KEY_SPACE = 0x39,
        TV_KEY_STOP = 0x95,
        TV_KEY_SUBTRACT = 0x4a,
        TV_KEY_SYSRQ = 0xb7,
        TV_KEY_T = 20,
        TV_KEY_TAB = 15,
        TV_KEY_U = 0x16,
        TV_KEY_UNDERLINE = 0x93,
        TV_KEY_UNLABELED = 0x97,
        TV_KEY_UP = 200,
        TV_KEY_UPARROW = 200,
        TV_KEY_V = 0x2f,
        TV_KEY_VOLUMEDOWN = 0xae,
        TV_KEY_VOLUMEUP = 0xb0,
        TV_KEY_W = 0x11,
        TV_KEY_WAKE = 0xe3,
        TV_KEY_WEBBACK = 0xea,
        TV_KEY_WEBFAVORITES = 230,
        TV_KEY_WEBFORWARD = 0xe9,
        TV_KEY_WEBHOME = 0xb2,
        TV_KEY_WEBREFRESH = 0xe7,
        TV_KEY_WEBSEARCH = 0xe5,
        TV_KEY_WEBSTOP = 0xe8,
        TV_KEY_X = 0x2d,
        TV_KEY_Y = 0x15,
        TV_KEY_YEN = 0x7d,
        TV_KEY_Z = 0x2c
    }

    [Guid("86408C6A-12C8-466C-9EC6-120148DFB418")]
    public enum CONST_TV_KEY_TYPE
    {
        /// <summary>
        /// QWERTY is 0 and AZERTY is 1, so the zero default selects QWERTY.
        /// </summary>
        TV_KEYBOARD_QWERTY,
        TV_KEYBOARD_AZERTY
    }

    [Guid("CAA800D2-8B2A-4713-A089-BCAC21FB370B")]
    public enum CONST_TV_LANDSAVE
    {
        /// <summary>
        /// Implicit values 0, 1 and 2, with TV_LANDSAVE_HEIGHT as the zero default.
        /// </summary>
        TV_LANDSAVE_HEIGHT,
        TV_LANDSAVE_NORMALHEIGHT,
        TV_LANDSAVE_ALL
    }

    [Guid("B92917D3-9529-4E66-8D22-6389F3BD125B")]
    public enum CONST_TV_LANDSCAPEMODE
    {
        TV_LANDMODE_SIMPLELAND = 1,
        TV_LANDMODE_ADVANCEDLAND = 2
    }

    [Guid("86D8853F-27EA-4FCB-864C-6B563BC0FEE8")]
    public enum CONST_TV_LANDSCAPE_AFFINE
    {
        TV_AFFINE_NO,
        TV_AFFINE_LOW,
        TV_AFFINE_HIGH
    }

    [Guid("1CAA26E8-B76C-4160-ABE2-28F8ECE199DB")]
    public enum CONST_TV_LANDSCAPE_HEIGHTMAP
    {
        TV_HEIGHTMAP_RED,
        TV_HEIGHTMAP_GREEN,
        TV_HEIGHTMAP_BLUE,
        TV_HEIGHTMAP_ALLRGB
    }

    [Guid("D4584DF4-0C17-456C-A945-F258BE6114DD")]
    public enum CONST_TV_LANDSCAPE_HEIGHTMAPGEN
    {
        TV_HEIGHTMAPGEN_ONECOLOR,
        TV_HEIGHTMAPGEN_MULTICHANNEL
    }

    [Guid("BCA4ACDC-D42E-4A0A-9542-811D455733DE")]
    public enum CONST_TV_LANDSCAPE_PRECISION
    {
        /// <summary>
        /// Every value is a power of two from 2 to 128. Declaration order is not value order:
        /// sorted, they run ULTRA 2, BEST 4, HIGH 8, AVERAGE 16, LOW 32, VERY_LOW 64, ULTRA_LOW
        /// 128. Compare by value, not by position.
        /// </summary>
        TV_PRECISION_ULTRA_LOW = 0x80,
        TV_PRECISION_VERY_LOW = 0x40,
        TV_PRECISION_LOW = 0x20,
        TV_PRECISION_HIGH = 8,
        TV_PRECISION_AVERAGE = 0x10,
        TV_PRECISION_BEST = 4,
        TV_PRECISION_ULTRA = 2
    }
    
    [Guid("742B2A34-60E6-4D6D-90DF-ABEC4E368F98")]
    public enum CONST_TV_LAND_CLOUDMODE
    {
        /// <summary>
        /// TV_CLOUD_DEFAULT is 0 even though it is listed second.
        /// </summary>
        TV_CLOUD_MOVE = 1,
        TV_CLOUD_DEFAULT = 0
    }

    [Guid("CAA61A3F-E397-4544-AB23-01ED99A214DF")]
    public enum CONST_TV_LAND_SUNMODE
    {
        /// <summary>
        /// The enum has no Flags attribute, so MOVING | CHANGE_AMBIENT_LIGHT yields 3, which names
        /// no member; ToString prints it as "3".
        /// </summary>
        TV_SUN_REALTIME_MOVING = 1,
        TV_SUN_CHANGE_AMBIENT_LIGHT = 2,
        TV_SUN_DEFAULT = 0
    }

    [Guid("C97A87DB-6F9C-4556-9DEA-8DF85618C3D6")]
    public enum CONST_TV_LICENSEMODE
    {
        /// <summary>
        /// Values start at 1, so 0 is not a defined license mode.
        /// </summary>
        TV_LICENSE_SHAREWARE = 1,
        TV_LICENSE_COMMERCIAL = 2,
        TV_LICENSE_MULTIPRODUCT = 3
    }

    [Guid("0AB3EC44-718D-49AD-8D68-0D68F99B42DA")]
    public enum CONST_TV_MESHTYPE
    {
        /// <summary>
        /// Declaration order differs from value order: TV_NORMAL_MESH is 0, the zero default,
        /// though it is listed second.
        /// </summary>
        TV_ANIMATION_FRAME_NOMESH = 1,
        TV_NORMAL_MESH = 0,
        TV_MESH_AND_FRAME = 2
    }
    
    [Guid("4384E567-7846-485E-B4CB-7188C942E6EF")]
    public enum CONST_TV_MODEL_TYPE
    {
        /// <summary>
        /// Values are 1 to 3 in the order HALFLIFE_MDL 1, QUAKE_MD2 2, QUAKE_MD3 3, with no zero
        /// member.
        /// </summary>
        TV_MODEL_QUAKE_MD2 = 2,
        TV_MODEL_HALFLIFE_MDL = 1,
        TV_MODEL_QUAKE_MD3 = 3
    }
}
