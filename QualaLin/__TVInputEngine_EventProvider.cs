/*
 * Connects the wrapped COM object's connection-point events to .NET delegates for two input
 * events, mouse and keyboard changes. The constructor only stores the object as an
 * IConnectionPointContainer. The first add_ call runs Init, which finds the connection point for a
 * fixed interface GUID and creates the helper list. Each add_ advises one new sink helper that
 * carries a single delegate and its cookie. Each remove_ unadvises the first matching helper;
 * removing the last helper releases the connection point and nulls both fields, so a later add_
 * runs Init again.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace QualaLin
{
    #region EventProvider
    
    internal sealed partial class __TVInputEngine_EventProvider : __TVInputEngine_Event, System.IDisposable
    {
        /// <summary>
        /// Set once by the constructor; Init queries it again each time the connection point has
        /// been released.
        /// </summary>
        private IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Holds one sink helper per subscription for both events together; it is null before the
        /// first add_ and after the last remove_.
        /// </summary>
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// The add_ methods test this field for null to decide whether Init must run first.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        /// <summary>
        /// Runs with the lock held, and only while the connection point is null; at that point the
        /// helper list is also null, so creating a new list drops no subscriptions.
        /// </summary>
        private void Init()
        {
            IConnectionPoint pConnectionPoint = null;
            Guid tmpUuid = new Guid(0x6920b557, 0xde41, 0x4e05, 0x8e, 0xdb, 0xe6, 0x1c, 0xbc, 0x7e, 0x6b, 0xf3);
			m_ConnectionPointContainer.FindConnectionPoint(ref tmpUuid, out pConnectionPoint);
			m_ConnectionPoint = (IConnectionPoint) pConnectionPoint;
			m_aEventSinkHelpers = new ArrayList();
        }
        
        
        public void add_MouseChanged(__TVInputEngine_MouseChangedEventHandler MouseChangedEvent)
        {
            // Locking on this instance makes Init, Advise and the list update one step for every
            // add_ and remove_ call on this provider.
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVInputEngine_SinkHelper helper = new __TVInputEngine_SinkHelper();
				// The returned cookie is stored on the helper because remove_ must pass it to
				// Unadvise to detach that same sink.
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_MouseChangedDelegate = MouseChangedEvent;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_MouseChanged(__TVInputEngine_MouseChangedEventHandler  MouseChangedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVInputEngine_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVInputEngine_SinkHelper) m_aEventSinkHelpers[index];
						// Delegate equality matches the first helper whose delegate equals the
						// argument, so a handler added twice gets two helpers and each remove
						// takes out only one of them.
						if ((tmpEventSinkHelper.m_MouseChangedDelegate != null) && (tmpEventSinkHelper.m_MouseChangedDelegate.Equals(MouseChangedEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
							// len is the count before RemoveAt, so len == 1 means the list is now
							// empty. For example, with one mouse and one keyboard subscription,
							// the first remove keeps the connection point and the second releases
							// it.
							if (len == 1)
							{
								System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ConnectionPoint);
								m_ConnectionPoint = null;
								m_aEventSinkHelpers = null;
							}
							// Leaving the loop right after RemoveAt stops it from indexing past
							// the shortened list.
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
        
        
        public void add_KeyboardChanged(__TVInputEngine_KeyboardChangedEventHandler KeyboardChangedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int cookie = 0;
				if (m_ConnectionPoint == null)
				{
					this.Init();
				}
				__TVInputEngine_SinkHelper helper = new __TVInputEngine_SinkHelper();
				m_ConnectionPoint.Advise(helper, out cookie);
				helper.m_dwCookie = cookie;
				helper.m_KeyboardChangedDelegate = KeyboardChangedEvent;

				m_aEventSinkHelpers.Add(helper);
            }
			finally
			{
				System.Threading.Monitor.Exit(this);
			} 
        }
        
        
        public void remove_KeyboardChanged(__TVInputEngine_KeyboardChangedEventHandler KeyboardChangedEvent)
        {
            System.Threading.Monitor.Enter(this);
			try 
			{
				int len;
				int index;
				__TVInputEngine_SinkHelper tmpEventSinkHelper;
				if (m_aEventSinkHelpers != null)
				{
					len = m_aEventSinkHelpers.Count;
					
					for (index = 0; index < len; index++)
					{
						tmpEventSinkHelper = (__TVInputEngine_SinkHelper) m_aEventSinkHelpers[index];
						// Helpers created for MouseChanged have a null keyboard delegate, so the
						// null test skips them in this shared list.
						if ((tmpEventSinkHelper.m_KeyboardChangedDelegate != null) && (tmpEventSinkHelper.m_KeyboardChangedDelegate.Equals(KeyboardChangedEvent)))
						{
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(tmpEventSinkHelper.m_dwCookie);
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
        
        
        public __TVInputEngine_EventProvider(object objToWrap)
        {
            // The cast throws InvalidCastException if the object does not implement
            // IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer) objToWrap;
        }
        
        public void Dispose()
        {
            // SuppressFinalize after the explicit Finalize call keeps the garbage collector from
            // running the finalizer again.
            Finalize();
            System.GC.SuppressFinalize(this);
        }
    }
    #endregion
    
}
