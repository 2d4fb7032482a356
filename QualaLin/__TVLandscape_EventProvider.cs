/*
 * Relays three land-generation events (started, progress and finished) from a wrapped COM object
 * to .NET delegates through a single connection point. Init is deferred until the first
 * subscription. It looks up the connection point for a fixed interface GUID and starts an empty
 * helper list. Every add_ method advises its own sink helper and records the cookie, and every
 * remove_ method finds a helper by delegate, unadvises it, and tears the connection down when the
 * list empties. All three events share the list and the lock on this instance. As a result,
 * subscriptions to one event keep the connection alive for the others.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QualaLin
{
    #region EventProvider
    
	internal sealed partial class __TVLandscape_EventProvider : __TVLandscape_Event, System.IDisposable
    {
        /// <summary>
        /// Kept for the provider's whole life so that Init can find the connection point again
        /// after a full teardown.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds a mixed list of helpers for all three events; each helper has only the one
        /// delegate field for its own event set.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// A null value here marks the fully detached state that the add_ methods test for.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Called only from the add_ methods under the lock, when no connection point is held.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            Guid tmpUuid = new Guid(0x9895c801, 0x5eec, 0x4f61, 0xbd, 0x9b, 0x74, 0xf9, 0xd6, 0xb, 0xcc, 0x5d);
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpUuid, out pConnectionPoint);
			m_ConnectionPoint = (IConnectionPoint) pConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
        }
        
        
        public void add_LandGenerationStarted(__TVLandscape_LandGenerationStartedEventHandler LandGenerationStartedEvent)
        {
            // Holding this lock across Advise keeps a concurrent remove_ from releasing the
            // connection point between the null check and the Advise call.
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVLandscape_SinkHelper helper = new __TVLandscape_SinkHelper();
				// Each subscription gets its own sink and cookie. Three handlers on
				// LandGenerationProgress therefore mean three separate Advise calls on the COM
				// side.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_LandGenerationStartedDelegate = LandGenerationStartedEvent;

				// The helper is listed only after Advise succeeds; if Advise throws, nothing is
				// added and the finally block still releases the lock.
				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_LandGenerationStarted(__TVLandscape_LandGenerationStartedEventHandler  LandGenerationStartedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVLandscape_SinkHelper tmpEventSinkHelper;
				// A null list means nothing is subscribed, so removing a handler that was never
				// added does nothing.
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVLandscape_SinkHelper) m_aEventSinkHelpers[index];
						// Only helpers created by add_LandGenerationStarted have this delegate
						// set; helpers for the other two events fail the null test.
						if ((tmpEventSinkHelper.m_LandGenerationStartedDelegate != null) && (tmpEventSinkHelper.m_LandGenerationStartedDelegate.Equals(LandGenerationStartedEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							// The count was read before RemoveAt. A count of one means the removed
							// helper was the last for any of the three events, so the connection
							// point is released and both fields are reset.
							if (len == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Only one helper is removed per call, even when the same delegate was
							// added more than once.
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
        
        
        public void add_LandGenerationProgress(__TVLandscape_LandGenerationProgressEventHandler LandGenerationProgressEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVLandscape_SinkHelper helper = new __TVLandscape_SinkHelper();
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// The delegate is stored after Advise. Any callback arriving between the two calls
				// sees this field still null.
				helper.m_LandGenerationProgressDelegate = LandGenerationProgressEvent;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_LandGenerationProgress(__TVLandscape_LandGenerationProgressEventHandler LandGenerationProgressEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVLandscape_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVLandscape_SinkHelper) m_aEventSinkHelpers[index];
						// Equals on delegates compares target and method, so a new delegate for
						// the same method and instance also matches.
						if ((tmpEventSinkHelper.m_LandGenerationProgressDelegate != null) && (tmpEventSinkHelper.m_LandGenerationProgressDelegate.Equals(LandGenerationProgressEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							// With three helpers listed, removing one leaves len at 3 here, so the
							// connection point stays attached.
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
        
        
        public void add_LandGenerationFinished(__TVLandscape_LandGenerationFinishedEventHandler LandGenerationFinishedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVLandscape_SinkHelper helper = new __TVLandscape_SinkHelper();
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				// As in the other add_ methods, Init runs only when the connection point is null,
				// so later subscriptions reuse the existing connection.
				helper.m_LandGenerationFinishedDelegate = LandGenerationFinishedEvent;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_LandGenerationFinished(__TVLandscape_LandGenerationFinishedEventHandler LandGenerationFinishedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVLandscape_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVLandscape_SinkHelper) m_aEventSinkHelpers[index];
						if ((tmpEventSinkHelper.m_LandGenerationFinishedDelegate != null) && (tmpEventSinkHelper.m_LandGenerationFinishedDelegate.Equals(LandGenerationFinishedEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							// Releasing the COM connection point is followed by nulling the
							// fields, so the next add_ call runs Init instead of using a released
							// object.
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
        
        
        public __TVLandscape_EventProvider(object objToWrap)
        {
            // No COM call happens here; the connection point is looked up only when the first
            // handler is added.
            m_ConnectionPointContainer = (IConnectionPointContainer) objToWrap;
        }
        
        public void Dispose()
        {
            // The finalizer is run directly and then suppressed, so it does not run a second time
            // during garbage collection.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion
    
}
