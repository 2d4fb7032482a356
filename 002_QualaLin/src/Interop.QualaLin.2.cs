namespace QualaLin
{
    /// <summary>
    /// Raised when a particle system emits a particle. Each ref parameter enters with the value the
    /// engine would use and whatever the handler leaves in it is marshalled back, so assigning
    /// nothing keeps the default velocity, colour, lifetime and texture.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public delegate void __TVParticleSystem_NewParticleEventHandler([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocX, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocY, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float VelocZ, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorR, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorG, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorB, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float ColorA, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref float LifeTime, [System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.OutAttribute()] ref int TextureIndex);
    
    [System.Runtime.InteropServices.GuidAttribute("322E2374-3D95-4E03-AD8A-633281655226")]
    public enum eEffectStatusType
    {
        /// <summary>
        /// The numeric values are part of the COM contract, so they must not be renumbered.
        /// </summary>
        ffePlaying = 0,
        ffeStopped = 1,
    }
}
