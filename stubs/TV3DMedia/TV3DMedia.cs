// Stand-in for the engine's sound library TV3DMedia, which this machine lacks. There is no audio
// device here: each object keeps the file, volume, position and playing state the game gives it.
using System.Runtime.InteropServices;

namespace TV3DMedia
{
    [ComImport, Guid("5E1B0C11-0B7A-4C55-9B55-3C1D7E0A0001"), CoClass(typeof(TVSoundEngineClass))]
    public interface TVSoundEngine
    {
        void Init(int hWnd);
        TVListener GetListener();
    }

    public class TVSoundEngineClass : TVSoundEngine
    {
        public int Window;
        public void Init(int hWnd) { Window = hWnd; }
        public TVListener GetListener() { return new TVListener(); }
    }

    /// <summary>What every wave of the sound library keeps.</summary>
    public abstract class TVSoundWave
    {
        public string File { get; private set; }
        public bool Playing { get; private set; }
        public int Volume { get; set; }
        public float X, Y, Z;

        /// <summary>
        /// The streaming and looping arguments are ignored here; the sound library uses them when
        /// it plays the file.
        /// </summary>
        public void Load(string file, bool streaming = false, bool looping = false) { File = file; }
        public void Play() { Playing = File != null; }
        public void Stop_() { Playing = false; }
        public void SetPosition(float x, float y, float z) { X = x; Y = y; Z = z; }
    }

    [ComImport, Guid("5E1B0C11-0B7A-4C55-9B55-3C1D7E0A0002"), CoClass(typeof(TVSoundWave3DClass))]
    public interface TVSoundWave3D
    {
        int Volume { get; set; }
        void Load(string file, bool streaming = false, bool looping = false);
        void Play();
        void Stop_();
        void SetPosition(float x, float y, float z);
    }

    public class TVSoundWave3DClass : TVSoundWave, TVSoundWave3D
    {
    }

    public interface _TVSoundWaveStereo
    {
        int Volume { get; set; }
        void Load(string file, bool streaming = false, bool looping = false);
        void Play();
        void Stop_();
    }

    [ComImport, Guid("5E1B0C11-0B7A-4C55-9B55-3C1D7E0A0003"), CoClass(typeof(TVSoundWaveStereoClass))]
    public interface TVSoundWaveStereo : _TVSoundWaveStereo
    {
    }

    public class TVSoundWaveStereoClass : TVSoundWave, TVSoundWaveStereo
    {
    }

    /// <summary>The 3D listener: where the game hears from.</summary>
    public class TVListener
    {
        public float[] Position = new float[3], Orientation = new float[6], Velocity = new float[3];

        public void SetPosition(float x, float y, float z) { Position = new[] { x, y, z }; }
        public void SetOrientation(float fx, float fy, float fz, float ux, float uy, float uz) { Orientation = new[] { fx, fy, fz, ux, uy, uz }; }
        public void SetVelocity(float x, float y, float z) { Velocity = new[] { x, y, z }; }
    }
}
