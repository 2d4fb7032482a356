// Stand-in for DirectX 8's DxVBLibA type library (dx8vb.dll), which this machine lacks: only the
// names the game and the engine interop use.
namespace DxVBLibA
{
    public struct D3DVECTOR
    {
        public float x;
        public float y;
        public float z;
    }

    public struct D3DMATRIX
    {
        public float m11, m12, m13, m14;
        public float m21, m22, m23, m24;
        public float m31, m32, m33, m34;
        public float m41, m42, m43, m44;
    }

    /// <summary>The type library's module of helper functions; the game only imports it.</summary>
    public static class modDX8VB
    {
    }

    /// <summary>DirectInput keyboard scan codes.</summary>
    public enum CONST_DIKEYFLAGS
    {
        DIK_ESCAPE = 1,
        DIK_W = 0x11,
        DIK_P = 0x19,
        DIK_A = 0x1e,
        DIK_S = 0x1f,
        DIK_D = 0x20,
        DIK_M = 0x32,
        DIK_UP = 0xc8,
        DIK_LEFT = 0xcb,
        DIK_RIGHT = 0xcd,
        DIK_DOWN = 0xd0
    }
}
