// Stand-in for the 3D engine behind the QualaLin interop, which this machine lacks: the engine, its
// globals, scene, maths, input, lights, camera, atmosphere and effects, with the members the game
// calls. Nothing is drawn in 3D; objects keep the state the game sets (see Objects.cs) and the 2D
// draws of a frame are painted into the window (see Screen2D.cs).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Threading;
using System.Windows.Forms;
using DxVBLibA;

namespace QualaLin
{
    public interface _TVEngine
    {
        void Init3DWindowed(int hWnd);
        void OpenPAKFile(string file);
        void ClosePAKFile();
        void ExtractFromPAK(string file, string target, bool overwrite = true);
        void SetViewport(TVViewport viewport, bool andRender = false);
        void Clear(bool clearOnlyZBuffer = false);
        void RenderToScreen();
        void Pause(int milliseconds);
        void ReleaseAll();
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0001"), CoClass(typeof(TVEngineClass))]
    public interface TVEngine : _TVEngine { }

    public class TVEngineClass : TVEngine
    {
        internal static TVViewport Current;

        /// <summary>The engine is set up in this window; the input stand-in reads its keys.</summary>
        public void Init3DWindowed(int hWnd)
        {
            // Unlike the real engine, which sets up 3D rendering in this window, this stub only
            // hooks the window's key events for TVInputEngineClass.
            TVInputEngineClass.Listen(Control.FromHandle(new IntPtr(hWnd)));
        }

        // The archives are missing: what is asked from them is a blank placeholder.
        public void OpenPAKFile(string file) { }
        public void ClosePAKFile() { }
        /// <summary>
        /// Does nothing in this stub and ignores all arguments, unlike a real archive extraction.
        /// </summary>
        public void ExtractFromPAK(string file, string target, bool overwrite = true) { }

        public void SetViewport(TVViewport viewport, bool andRender = false) { Current = viewport; }

        /// <summary>Starts a frame: what was drawn in 2D before is gone.</summary>
        public void Clear(bool clearOnlyZBuffer = false) { Frame.Draws.Clear(); }

        /// <summary>Ends a frame: animations step on, the 2D draws are painted into the viewport's window.</summary>
        public void RenderToScreen()
        {
            foreach (var actor in TVActor2Class.All) actor.Step();
            Frame.Paint(Current);
        }

        public void Pause(int milliseconds) { Thread.Sleep(milliseconds); }

        public void ReleaseAll()
        {
            TVActor2Class.All.Clear();
            TVMeshClass.All.Clear();
            Frame.Draws.Clear();
        }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0002"), CoClass(typeof(TVGlobalsClass))]
    public interface TVGlobals
    {
        int GetTex(string name);
        int RGBA(float r, float g, float b, float a);
        void DestroyAllMeshes();
    }

    public class TVGlobalsClass : TVGlobals
    {
        public int GetTex(string name) { return Textures.Find(name); }

        public int RGBA(float r, float g, float b, float a)
        {
            return (int)(a * 255) << 24 | (int)(r * 255) << 16 | (int)(g * 255) << 8 | (int)(b * 255);
        }

        public void DestroyAllMeshes() { TVMeshClass.DestroyAll(); }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0003"), CoClass(typeof(TVSceneClass))]
    public interface TVScene
    {
        TVMesh CreateMeshBuilder(string name = "");
        int LoadTexture(string file, int width = -1, int height = -1, string name = "");
        void DestroyAllMeshes();
    }

    public class TVSceneClass : TVScene
    {
        public TVMesh CreateMeshBuilder(string name = "") { return new TVMeshClass(); }
        public int LoadTexture(string file, int width = -1, int height = -1, string name = "") { return Textures.Load(name == "" ? file : name); }
        public void DestroyAllMeshes() { TVMeshClass.DestroyAll(); }
    }

    /// <summary>The textures loaded, by id: an id is the index of its name plus one.</summary>
    public static class Textures
    {
        static readonly List<string> names = new List<string>();

        public static int Load(string name) { names.Add(name); return names.Count; }

        public static int Find(string name)
        {
            int index = names.FindLastIndex(n => string.Equals(n, name, StringComparison.OrdinalIgnoreCase));
            return index + 1;
        }

        public static string Name(int id) { return id >= 1 && id <= names.Count ? names[id - 1] : ""; }

        public static void Clear() { names.Clear(); }
    }

    public interface _TVMathLibrary
    {
        float SinT(float angle);
        float CosT(float angle);
        float Direction2Ang(float x, float z);
        float GetDistance2D(float x1, float z1, float x2, float z2);
        D3DVECTOR VAdd(D3DVECTOR a, D3DVECTOR b);
        D3DVECTOR VSubtract(D3DVECTOR a, D3DVECTOR b);
        D3DVECTOR VScale(D3DVECTOR a, float scale);
        D3DVECTOR VNormalize(D3DVECTOR a);
        float Abs(float value);
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0004"), CoClass(typeof(TVMathLibraryClass))]
    public interface TVMathLibrary : _TVMathLibrary { }

    /// <summary>Angles in degrees; heading a points along (SinT(a), CosT(a)) in x and z.</summary>
    public class TVMathLibraryClass : TVMathLibrary
    {
        const double Rad = Math.PI / 180;

        public float SinT(float angle) { return (float)Math.Sin(angle * Rad); }
        public float CosT(float angle) { return (float)Math.Cos(angle * Rad); }
        public float Direction2Ang(float x, float z) { return (float)(Math.Atan2(x, z) / Rad); }
        public float GetDistance2D(float x1, float z1, float x2, float z2) { return (float)Math.Sqrt((x2 - x1) * (x2 - x1) + (z2 - z1) * (z2 - z1)); }
        public D3DVECTOR VAdd(D3DVECTOR a, D3DVECTOR b) { return new D3DVECTOR { x = a.x + b.x, y = a.y + b.y, z = a.z + b.z }; }
        public D3DVECTOR VSubtract(D3DVECTOR a, D3DVECTOR b) { return new D3DVECTOR { x = a.x - b.x, y = a.y - b.y, z = a.z - b.z }; }
        public D3DVECTOR VScale(D3DVECTOR a, float scale) { return new D3DVECTOR { x = a.x * scale, y = a.y * scale, z = a.z * scale }; }

        public D3DVECTOR VNormalize(D3DVECTOR a)
        {
            float length = (float)Math.Sqrt(a.x * a.x + a.y * a.y + a.z * a.z);
            return length == 0 ? a : VScale(a, 1 / length);
        }

        public float Abs(float value) { return Math.Abs(value); }
    }

    public interface _TVInputEngine
    {
        bool IsKeyPressed(CONST_TV_KEY key);
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0005"), CoClass(typeof(TVInputEngineClass))]
    public interface TVInputEngine : _TVInputEngine { }

    /// <summary>Answers from the keys held down in the engine's window.</summary>
    public class TVInputEngineClass : TVInputEngine
    {
        static readonly HashSet<CONST_TV_KEY> held = new HashSet<CONST_TV_KEY>();

        public bool IsKeyPressed(CONST_TV_KEY key) { return held.Contains(key); }

        internal static void Listen(Control window)
        {
            var form = window as Form;
            if (form != null) form.KeyPreview = true;
            window.KeyDown += (sender, e) => Press(e.KeyCode, true);
            window.KeyUp += (sender, e) => Press(e.KeyCode, false);
        }

        /// <summary>A key of the window goes down or up: its scan code is the CONST_TV_KEY of the same name.</summary>
        public static void Press(Keys key, bool down)
        {
            CONST_TV_KEY code;
            if (!Enum.TryParse("TV_KEY_" + key.ToString().ToUpperInvariant(), out code)) return;
            if (down) held.Add(code); else held.Remove(code);
        }
    }

    public interface _TVGraphicEffect
    {
        void FadeIn(float milliseconds);
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0006"), CoClass(typeof(TVGraphicEffectClass))]
    public interface TVGraphicEffect : _TVGraphicEffect { }

    /// <summary>Effects are drawn by the renderer, which is not rebuilt: a fade is only asked for.</summary>
    public class TVGraphicEffectClass : TVGraphicEffect
    {
        /// <summary>
        /// Does nothing in this stub, so no fade is shown.
        /// </summary>
        public void FadeIn(float milliseconds) { }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0007"), CoClass(typeof(TVAtmosphereClass))]
    public interface TVAtmosphere
    {
        void SkyBox_SetTexture(int front, int back, int left, int right, int top, int bottom);
        void SkyBox_Enable(bool enable, bool oldBehaviour = false);
        void SkyBox_SetDistance(float distance);
    }

    public class TVAtmosphereClass : TVAtmosphere
    {
        public int[] SkyBox = new int[6];
        public bool Enabled;
        public float Distance;

        public void SkyBox_SetTexture(int front, int back, int left, int right, int top, int bottom) { SkyBox = new[] { front, back, left, right, top, bottom }; }
        public void SkyBox_Enable(bool enable, bool oldBehaviour = false) { Enabled = enable; }
        public void SkyBox_SetDistance(float distance) { Distance = distance; }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0008"), CoClass(typeof(TVLightEngineClass))]
    public interface TVLightEngine
    {
        int CreateQuickPointLight(D3DVECTOR position, float r, float g, float b, float radius, string name = null, int specular = 0);
        void SetLightPosition(int light, D3DVECTOR position);
        void DeleteAllLights();
    }

    public class TVLightEngineClass : TVLightEngine
    {
        public readonly List<D3DVECTOR> Lights = new List<D3DVECTOR>();

        public int CreateQuickPointLight(D3DVECTOR position, float r, float g, float b, float radius, string name = null, int specular = 0)
        {
            Lights.Add(position);
            return Lights.Count;
        }

        public void SetLightPosition(int light, D3DVECTOR position)
        {
            if (light >= 1 && light <= Lights.Count) Lights[light - 1] = position;
        }

        public void DeleteAllLights() { Lights.Clear(); }
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0009"), CoClass(typeof(TVCameraClass))]
    public interface TVCamera
    {
        void SetPosition(float x, float y, float z);
        void SetRotation(float x, float y, float z);
        D3DMATRIX GetRotationMatrix();
        void SetViewFrustum(float fieldOfView, float farPlane, float nearPlane = 1);
    }

    public class TVCameraClass : TVCamera
    {
        public D3DVECTOR Position, Rotation;

        public void SetPosition(float x, float y, float z) { Position = new D3DVECTOR { x = x, y = y, z = z }; }
        public void SetRotation(float x, float y, float z) { Rotation = new D3DVECTOR { x = x, y = y, z = z }; }

        /// <summary>Rows: right, up, forward of the camera turned by its x and y angles.</summary>
        public D3DMATRIX GetRotationMatrix()
        {
            var m = new TVMathLibraryClass();
            float sy = m.SinT(Rotation.y), cy = m.CosT(Rotation.y), sx = m.SinT(Rotation.x), cx = m.CosT(Rotation.x);
            return new D3DMATRIX
            {
                m11 = cy, m13 = -sy,
                m21 = sy * sx, m22 = cx, m23 = cy * sx,
                m31 = sy * cx, m32 = -sx, m33 = cy * cx,
                m44 = 1
            };
        }

        /// <summary>
        /// Ignores every argument in this stub, so the field of view and clip planes set here
        /// change nothing.
        /// </summary>
        public void SetViewFrustum(float fieldOfView, float farPlane, float nearPlane = 1) { }
    }
}
