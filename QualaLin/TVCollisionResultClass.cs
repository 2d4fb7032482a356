/*
 * Gives managed code access to a native COM collision-result object. Creating the class creates
 * the COM object named by its Guid, and each extern method forwards to the matching member of that
 * object through runtime interop. The class holds no managed state, so every query reads straight
 * from the native object. The results are a distance, hit objects such as a mesh or actors,
 * vectors, an object type, a terrain id, a pair of floats and a flag.
 */
namespace QualaLin
{
    /// <summary>
    /// ComImport with the Guid makes `new TVCollisionResultClass()` create the registered COM
    /// object, and ClassInterfaceType.None means no extra class interface is generated, so callers
    /// see only the two listed interfaces.
    /// </summary>
    [System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate), System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None), System.Runtime.InteropServices.Guid("0444BE78-8CEC-40CC-A549-B5E63B971A09")]
    public class TVCollisionResultClass : _TVCollisionResult, TVCollisionResult
    {
        /// <summary>
        /// Each method is extern with InternalCall, so the runtime supplies its body as a COM call,
        /// and the DispId numbers the member for late-bound dispatch. The ids run in order from
        /// 0x60030000 up to 0x60030009.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030000))]
        public virtual extern float GetCollisionDistance();

        /// <summary>
        /// MarshalAs Interface wraps the returned COM interface pointer in a managed wrapper typed
        /// as TVMesh.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030001))]
        [return:System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern TVMesh GetCollisionMesh();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030002))]
        [return:System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern TVActor GetCollisionActor();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030003))]
        [return:System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern TVActor2 GetCollisionActor2();

        /// <summary>
        /// The vector comes back as a value-type struct, so changing the returned copy does not
        /// touch the native result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030004))]
        public virtual extern DxVBLibA.D3DVECTOR GetCollisionNormal();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030005))]
        public virtual extern CONST_TV_OBJECT_TYPE GetCollisionObjectType();

        /// <summary>
        /// Both floats are In/Out refs, so callers must pass assignable variables and read the
        /// results from them after the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030006))]
        public virtual extern void GetCollisionTriangleUV([System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float @ret_tu, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Out] ref float @ret_TV);

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030007))]
        public virtual extern DxVBLibA.D3DVECTOR GetImpactPoint();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030008))]
        public virtual extern short GetImpactTerrainID();

        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall), System.Runtime.InteropServices.DispIdAttribute(unchecked((int)0x60030009))]
        public virtual extern bool IsCollision();
    }

}
