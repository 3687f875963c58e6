/*
 * Exposes the softphone component's COM events as .NET events. CPhoner joins the call interface
 * with the event interface, and ICPhonerEvents_EventProvider implements those events against the
 * component's connection point container. Each added handler advises a new sink helper, which is
 * kept with its cookie in a shared list. Removing a handler unadvises the matching sink, and
 * Dispose unadvises every sink still in the list.
 */
namespace Phoner
{
    using System;
    using System.Collections;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;

    /// <summary>
    /// Coclass interface of the softphone: "New CPhoner" creates a CPhonerClass through COM.
    /// </summary>
    [ComImport()]
    [Guid("98898141-96E2-11D3-A1D0-444553540000")]
    [CoClass(typeof(CPhonerClass))]
    public interface CPhoner : ICPhoner, ICPhonerEvents_Event
    {
    }

    /// <summary>
    /// The events of ICPhonerEvents as .NET events; the provider connects them to the component.
    /// </summary>
    [ComVisible(false)]
    [TypeLibType((short)16)]
    [ComEventInterface(typeof(ICPhonerEvents), typeof(ICPhonerEvents_EventProvider))]
    public interface ICPhonerEvents_Event
    {
        event ICPhonerEvents_OnChangeStateEventHandler OnChangeState;
        event ICPhonerEvents_OnFilePlayedEventHandler OnFilePlayed;
        event ICPhonerEvents_OnDTMFEventHandler OnDTMF;
    }

    /// <summary>
    /// Event provider: advises one sink helper per handler at the component's connection point.
    /// </summary>
    internal sealed class ICPhonerEvents_EventProvider : ICPhonerEvents_Event, IDisposable
    {
        private readonly IConnectionPointContainer m_ConnectionPointContainer;
        /// <summary>
        /// Looked up on the first Advise and reused afterwards, so it stays null until a handler is
        /// added.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        private readonly ArrayList m_aEventSinkHelpers = new ArrayList();

        public ICPhonerEvents_EventProvider(object pointContainer)
        {
            m_ConnectionPointContainer = (IConnectionPointContainer)pointContainer;
        }

        private ICPhonerEvents_SinkHelper Advise()
        {
            if (m_ConnectionPoint == null)
            {
                Guid iid = typeof(ICPhonerEvents).GUID;
                // The connection point is found by the GUID of the ICPhonerEvents interface.
                m_ConnectionPointContainer.FindConnectionPoint(ref iid, out m_ConnectionPoint);
            }
            ICPhonerEvents_SinkHelper sink = new ICPhonerEvents_SinkHelper();
            // The cookie is stored on the sink because Unadvise needs it later.
            m_ConnectionPoint.Advise(sink, out sink.m_dwCookie);
            lock (m_aEventSinkHelpers) m_aEventSinkHelpers.Add(sink);
            return sink;
        }

        private void Unadvise(Predicate<ICPhonerEvents_SinkHelper> match)
        {
            lock (m_aEventSinkHelpers)
            {
                foreach (ICPhonerEvents_SinkHelper sink in m_aEventSinkHelpers)
                {
                    // Only the first matching sink is unadvised, so a handler added twice must be
                    // removed twice. Returning right after Remove stops the enumeration over the
                    // changed list.
                    if (!match(sink)) continue;
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    m_aEventSinkHelpers.Remove(sink);
                    return;
                }
            }
        }

        public event ICPhonerEvents_OnChangeStateEventHandler OnChangeState
        {
            // The delegate is set after Advise returns, so each add makes a separate sink that
            // carries only this handler.
            add { Advise().m_OnChangeStateDelegate = value; }
            remove { Unadvise(s => s.m_OnChangeStateDelegate == value); }
        }

        public event ICPhonerEvents_OnFilePlayedEventHandler OnFilePlayed
        {
            add { Advise().m_OnFilePlayedDelegate = value; }
            remove { Unadvise(s => s.m_OnFilePlayedDelegate == value); }
        }

        public event ICPhonerEvents_OnDTMFEventHandler OnDTMF
        {
            add { Advise().m_OnDTMFDelegate = value; }
            remove { Unadvise(s => s.m_OnDTMFDelegate == value); }
        }

        public void Dispose()
        {
            lock (m_aEventSinkHelpers)
            {
                foreach (ICPhonerEvents_SinkHelper sink in m_aEventSinkHelpers)
                    m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                // m_ConnectionPoint is kept, so handlers added later reuse it.
                m_aEventSinkHelpers.Clear();
            }
        }
    }
}
