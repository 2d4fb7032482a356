/*
 * Lets the engine's three event providers release their connection-point sinks with one shared
 * routine. Each sink class derives from EventSinkHelper, so a provider's sink list can hold any of
 * them, and UnadviseAll reads every cookie through the base type. Each provider hands its own
 * connection point and sink list to UnadviseAll by reference, and those fields are nulled once the
 * sinks are unadvised.
 */
namespace QualaLin
{
    using System.Collections;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// The sink each event provider advises on the engine's connection point: it holds the cookie
    /// Advise gave and the one delegate it was made for.
    /// </summary>
    internal abstract class EventSinkHelper
    {
        /// <summary>
        /// The cookie that IConnectionPoint.Advise returned for this sink; Unadvise needs this same
        /// value to detach it.
        /// </summary>
        public int m_dwCookie;

        /// <summary>What each provider's Finalize does: every sink still advised is unadvised.</summary>
        internal static void UnadviseAll(object provider, ref IConnectionPoint point, ref ArrayList helpers)
        {
            // The provider's own monitor is held for the check, the unadvising and the clearing,
            // so a second call on the same provider waits and then sees a null point.
            lock (provider)
            {
                // A null point means nothing is advised or everything was already unadvised, so
                // the list is left alone.
                if (point == null) return;
                foreach (EventSinkHelper helper in helpers)
                    point.Unadvise(helper.m_dwCookie);
                // These assignments go through the ref parameters into the provider's own fields,
                // so a repeat call returns at the null check instead of unadvising the same
                // cookies twice.
                point = null;
                helpers = null;
            }
        }
    }

    internal sealed class __TVInputEngine_SinkHelper : EventSinkHelper
    {
        public __TVInputEngine_MouseChangedEventHandler m_MouseChangedDelegate;
        public __TVInputEngine_KeyboardChangedEventHandler m_KeyboardChangedDelegate;
    }

    internal sealed class __TVLandscape_SinkHelper : EventSinkHelper
    {
        public __TVLandscape_LandGenerationStartedEventHandler m_LandGenerationStartedDelegate;
        public __TVLandscape_LandGenerationProgressEventHandler m_LandGenerationProgressDelegate;
        public __TVLandscape_LandGenerationFinishedEventHandler m_LandGenerationFinishedDelegate;
    }

    internal sealed class __TVParticleSystem_SinkHelper : EventSinkHelper
    {
        public __TVParticleSystem_NewParticleEventHandler m_NewParticleDelegate;
        public __TVParticleSystem_NewParticle2EventHandler m_NewParticle2Delegate;
    }

    internal sealed partial class __TVInputEngine_EventProvider
    {
        /// <summary>
        /// The fields are passed by ref so that UnadviseAll can null them in this provider.
        /// </summary>
        private new void Finalize() { EventSinkHelper.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }

    internal sealed partial class __TVLandscape_EventProvider
    {
        private new void Finalize() { EventSinkHelper.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }

    internal sealed partial class __TVParticleSystem_EventProvider
    {
        private new void Finalize() { EventSinkHelper.UnadviseAll(this, ref m_ConnectionPoint, ref m_aEventSinkHelpers); }
    }
}
