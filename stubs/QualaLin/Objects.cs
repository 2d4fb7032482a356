// Stand-in for the engine's meshes and actors. Their art is missing, so nothing is drawn: each
// object keeps what the game sets (position, rotation, scale, textures, enabled, animation) and
// collides through a placeholder volume around its position (see Volume).
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using DxVBLibA;

namespace QualaLin
{
    /// <summary>
    /// The placeholder volume of an object whose model is missing: an upright column of Radius
    /// model units around its position, scaled by its largest scale factor. It exists once a model
    /// has been loaded; a disabled or destroyed object has none.
    /// </summary>
    public class Volume
    {
        public const float Radius = 10;

        public D3DVECTOR Position, Rotation, Scale = new D3DVECTOR { x = 1, y = 1, z = 1 };
        public bool Loaded, Enabled = true;
        public readonly Dictionary<int, int> Textures = new Dictionary<int, int>();

        /// <summary>Does the segment from start to end, seen from above, pass through the column?</summary>
        public bool Hit(D3DVECTOR start, D3DVECTOR end)
        {
            if (!Loaded || !Enabled) return false;
            float radius = Radius * Math.Max(Math.Abs(Scale.x), Math.Max(Math.Abs(Scale.y), Math.Abs(Scale.z)));
            float dx = end.x - start.x, dz = end.z - start.z;
            float length = dx * dx + dz * dz;
            float t = length == 0 ? 0 : ((Position.x - start.x) * dx + (Position.z - start.z) * dz) / length;
            t = Math.Max(0, Math.Min(1, t));
            float cx = start.x + t * dx - Position.x, cz = start.z + t * dz - Position.z;
            return cx * cx + cz * cz <= radius * radius;
        }

        public void CopyTo(Volume copy)
        {
            copy.Position = Position; copy.Rotation = Rotation; copy.Scale = Scale;
            copy.Loaded = Loaded; copy.Enabled = Enabled;
            foreach (var layer in Textures) copy.Textures[layer.Key] = layer.Value;
        }

        internal static D3DVECTOR Vector(float x, float y, float z) { return new D3DVECTOR { x = x, y = y, z = z }; }
    }

    public interface _TVMesh
    {
        bool Load3DSMesh(string file, bool loadTextures = true, bool loadMaterials = true, bool optimize = true, bool computeNormals = true, bool keepFaces = true);
        TVMesh DuplicateMesh(string name = "");
        void SetPosition(float x, float y, float z);
        D3DVECTOR GetPosition();
        void SetRotation(float x, float y, float z);
        D3DVECTOR GetRotation();
        void ScaleMesh(float x, float y, float z);
        void SetTexture(int texture, int group = -1);
        void Enable(bool enable);
        void Destroy();
        bool Collision(D3DVECTOR start, D3DVECTOR end, CONST_TV_TESTTYPE testType = CONST_TV_TESTTYPE.TV_TESTTYPE_BOUNDINGBOX, int flags = 0);
        void ComputeBoundingVolumes();
        void ComputeNormals();
        void ComputeSphere();
        void Optimize();
        void EnableSphereMapping(bool enable, int stage = 0, int texture = 0);
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0020"), CoClass(typeof(TVMeshClass))]
    public interface TVMesh : _TVMesh { }

    public class TVMeshClass : Volume, TVMesh
    {
        /// <summary>Every mesh made, so that DestroyAllMeshes reaches them.</summary>
        internal static readonly List<TVMeshClass> All = new List<TVMeshClass>();

        public TVMeshClass() { All.Add(this); }

        internal static void DestroyAll()
        {
            foreach (TVMeshClass mesh in All) mesh.Loaded = false;
            All.Clear();
        }

        /// <summary>The model file is missing: the mesh gets its placeholder volume.</summary>
        public bool Load3DSMesh(string file, bool loadTextures = true, bool loadMaterials = true, bool optimize = true, bool computeNormals = true, bool keepFaces = true)
        {
            Loaded = true;
            return true;
        }

        public TVMesh DuplicateMesh(string name = "")
        {
            var copy = new TVMeshClass();
            CopyTo(copy);
            return copy;
        }

        public void SetPosition(float x, float y, float z) { Position = Vector(x, y, z); }
        public D3DVECTOR GetPosition() { return Position; }
        public void SetRotation(float x, float y, float z) { Rotation = Vector(x, y, z); }
        public D3DVECTOR GetRotation() { return Rotation; }
        public void ScaleMesh(float x, float y, float z) { Scale = Vector(x, y, z); }
        public void SetTexture(int texture, int group = -1) { Textures[group] = texture; }
        public void Enable(bool enable) { Enabled = enable; }
        public void Destroy() { Loaded = false; All.Remove(this); }

        public bool Collision(D3DVECTOR start, D3DVECTOR end, CONST_TV_TESTTYPE testType = CONST_TV_TESTTYPE.TV_TESTTYPE_BOUNDINGBOX, int flags = 0)
        {
            return Hit(start, end);
        }

        // Normals, bounds, optimising and sphere maps shape the missing model's faces and looks.
        public void ComputeBoundingVolumes() { }
        public void ComputeNormals() { }
        public void ComputeSphere() { }
        public void Optimize() { }
        public void EnableSphereMapping(bool enable, int stage = 0, int texture = 0) { }
    }

    public interface _TVActor2
    {
        bool Load(string file, string name = "", bool loadTextures = true, bool keepFrames = true);
        TVActor2 Duplicate(string name = "");
        void SetPosition(float x, float y, float z);
        D3DVECTOR GetPosition();
        void SetRotation(float x, float y, float z);
        void GetRotation(ref float x, ref float y, ref float z);
        void SetScale(float x, float y, float z);
        void SetTexture(int texture, int group = -1);
        void Enable(bool enable);
        void Destroy();
        void MoveRelative(float front, float up, float side);
        void RotateY(float angle, bool localAxis = true);
        bool Collide(D3DVECTOR start, D3DVECTOR end, CONST_TV_TESTTYPE testType = CONST_TV_TESTTYPE.TV_TESTTYPE_BOUNDINGBOX, int flags = 0);
        void SetAnimationByName(string name);
        void PlayAnimation(float speed = 1);
        void SetAnimationLoop(bool loop);
        bool IsAnimationFinished();
    }

    [ComImport, Guid("8E2D0F61-55E3-4C0E-8D3A-1B3F0A6E0021"), CoClass(typeof(TVActor2Class))]
    public interface TVActor2 : _TVActor2 { }

    public class TVActor2Class : Volume, TVActor2
    {
        /// <summary>How many frames a one-shot animation lasts.</summary>
        public const int AnimationFrames = 5;

        /// <summary>Every live actor, so that each rendered frame steps their animations.</summary>
        internal static readonly List<TVActor2Class> All = new List<TVActor2Class>();

        public string Animation = "";
        public bool Looping = true, Playing;
        public int Frame;

        public TVActor2Class() { All.Add(this); }

        internal void Step()
        {
            if (Playing) Frame++;
        }

        /// <summary>The model file is missing: the actor gets its placeholder volume.</summary>
        public bool Load(string file, string name = "", bool loadTextures = true, bool keepFrames = true)
        {
            Loaded = true;
            return true;
        }

        public TVActor2 Duplicate(string name = "")
        {
            var copy = new TVActor2Class { Animation = Animation, Looping = Looping };
            CopyTo(copy);
            return copy;
        }

        public void SetPosition(float x, float y, float z) { Position = Vector(x, y, z); }
        public D3DVECTOR GetPosition() { return Position; }
        public void SetRotation(float x, float y, float z) { Rotation = Vector(x, y, z); }

        public void GetRotation(ref float x, ref float y, ref float z)
        {
            x = Rotation.x; y = Rotation.y; z = Rotation.z;
        }

        public void SetScale(float x, float y, float z) { Scale = Vector(x, y, z); }
        public void SetTexture(int texture, int group = -1) { Textures[group] = texture; }
        public void Enable(bool enable) { Enabled = enable; }
        public void Destroy() { Loaded = false; All.Remove(this); }

        /// <summary>Moves front units along the heading: heading a points along (sin a, cos a) in x and z.</summary>
        public void MoveRelative(float front, float up, float side)
        {
            double a = Rotation.y * Math.PI / 180;
            Position = Vector((float)(Position.x + front * Math.Sin(a) + side * Math.Cos(a)), Position.y + up,
                (float)(Position.z + front * Math.Cos(a) - side * Math.Sin(a)));
        }

        /// <summary>Turns the heading by angle degrees; an actor turned only about Y has the same local and world Y axis.</summary>
        public void RotateY(float angle, bool localAxis = true) { Rotation.y += angle; }

        public bool Collide(D3DVECTOR start, D3DVECTOR end, CONST_TV_TESTTYPE testType = CONST_TV_TESTTYPE.TV_TESTTYPE_BOUNDINGBOX, int flags = 0)
        {
            return Hit(start, end);
        }

        public void SetAnimationByName(string name)
        {
            Animation = name;
            Frame = 0;
        }

        public void PlayAnimation(float speed = 1) { Playing = true; }
        public void SetAnimationLoop(bool loop) { Looping = loop; }
        public bool IsAnimationFinished() { return !Looping && Frame >= AnimationFrames; }
    }
}
