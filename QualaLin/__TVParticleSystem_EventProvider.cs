/*
 * Forwards two particle events from a wrapped COM object to .NET delegates using one lazily
 * created connection point. The constructor stores the object as an IConnectionPointContainer. The
 * first add_ runs Init to find the connection point for a fixed interface GUID. Each add_ then
 * advises a fresh sink helper holding one delegate and its cookie. Each remove_ unadvises the
 * first helper with an equal delegate. When the shared helper list empties, the connection point
 * is released, and the next add_ starts over.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QualaLin
{
    #region EventProvider
    
    internal sealed partial class __TVParticleSystem_EventProvider : __TVParticleSystem_Event, System.IDisposable
    {
        /// <summary>
        /// Supplies the connection point to Init on the first add_ call and again after every full
        /// teardown.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Shared by NewParticle and NewParticle2 subscriptions, so its count covers both events.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs only under the lock, while the connection point is null.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            Guid tmpUuid = new Guid(0x84396792, 0xd24e, 0x416f, 0xb3, 0xe9, 0x3d, 0xf0, 0xa8, 0x4d, 0xae, 0xab);
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpUuid, out pConnectionPoint);
			m_ConnectionPoint = (IConnectionPoint) pConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
        }
        
        
        public void add_NewParticle(__TVParticleSystem_NewParticleEventHandler NewParticleEvent)
        {
            // One lock on this instance covers add_ and remove_ for both events.
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVParticleSystem_SinkHelper helper = new __TVParticleSystem_SinkHelper();
				// The cookie written by Advise is what later identifies this sink to Unadvise.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_NewParticleDelegate = NewParticleEvent;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_NewParticle(__TVParticleSystem_NewParticleEventHandler  NewParticleEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVParticleSystem_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVParticleSystem_SinkHelper) m_aEventSinkHelpers[index];
						// Helpers made for NewParticle2 leave this field null, so the check skips
						// them.
						if ((tmpEventSinkHelper.m_NewParticleDelegate != null) && (tmpEventSinkHelper.m_NewParticleDelegate.Equals(NewParticleEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							// len counts helpers before removal. For example, with one NewParticle
							// and one NewParticle2 handler, removing either keeps the connection
							// point, and removing the other releases it.
							if (len == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void add_NewParticle2(__TVParticleSystem_NewParticle2EventHandler NewParticle2Event)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVParticleSystem_SinkHelper helper = new __TVParticleSystem_SinkHelper();
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// Only this field is set on the new helper, which is how remove_NewParticle2 later
				// tells it apart from NewParticle helpers.
				helper.m_NewParticle2Delegate = NewParticle2Event;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_NewParticle2(__TVParticleSystem_NewParticle2EventHandler NewParticle2Event)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVParticleSystem_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVParticleSystem_SinkHelper) m_aEventSinkHelpers[index];
						// If no helper matches, the loop ends without any change and no COM call
						// is made.
						if ((tmpEventSinkHelper.m_NewParticle2Delegate != null) && (tmpEventSinkHelper.m_NewParticle2Delegate.Equals(NewParticle2Event)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							if (len == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Breaking after the first match removes one subscription per call and
							// avoids reading past the shortened list.
							break;
						}
					}
				}
			}
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public __TVParticleSystem_EventProvider(object objToWrap)
        {
            // The cast fails with InvalidCastException for an object without
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer) objToWrap;
        }
        
        public void Dispose()
        {
            // Suppressing finalization after the direct Finalize call prevents a second run by the
            // garbage collector.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion
    
}
