// Stand-in for the engine's type library: the interfaces that the interop classes of QualaLin
// implement but the game never calls, and the event interfaces and delegates of its event
// providers. No engine object raises these events here.
namespace QualaLin
{
    public interface _TVAI { }
    public interface TVAI : _TVAI { }
    public interface TVPath { }
    public interface TVBSPTree { }
    public interface _TVTileMap { }
    public interface TVTileMap : _TVTileMap { }
    public interface _TVCollisionResult { }
    public interface TVCollisionResult : _TVCollisionResult { }
    public interface TVActor { }

    public interface __TVInputEngine_Event { }
    public interface __TVLandscape_Event { }
    public interface __TVParticleSystem_Event { }

    public delegate void __TVInputEngine_MouseChangedEventHandler();
    public delegate void __TVInputEngine_KeyboardChangedEventHandler();
    public delegate void __TVLandscape_LandGenerationStartedEventHandler();
    public delegate void __TVLandscape_LandGenerationProgressEventHandler();
    public delegate void __TVLandscape_LandGenerationFinishedEventHandler();
    public delegate void __TVParticleSystem_NewParticle2EventHandler();
}
