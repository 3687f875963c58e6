using System;
using System.Runtime.InteropServices;

namespace Phoner 
{
    /// <summary>
    /// The class ICPhonerEvents_SinkHelper receives the events of the
    /// default event interface ICPhonerEvents and forwards them to the
    /// delegates that are set on it.
    /// </summary>
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    public sealed class ICPhonerEvents_SinkHelper : ICPhonerEvents 
    {
		/// <summary>
		/// Each delegate may be null; the matching handler method checks before invoking, so an
		/// event with no subscriber is dropped rather than raising a null reference error.
		/// </summary>
		public ICPhonerEvents_OnDTMFEventHandler            m_OnDTMFDelegate;
		public ICPhonerEvents_OnFilePlayedEventHandler      m_OnFilePlayedDelegate;
		public ICPhonerEvents_OnChangeStateEventHandler     m_OnChangeStateDelegate;
		
		/// <summary>
		/// Holds the connection cookie for this sink; it starts at 0 and is kept so the same
		/// connection can be found again when it is removed.
		/// </summary>
		public int                m_dwCookie;
		 
		/// <summary>
		/// The digit arrives as a single byte, passed through unchanged to the delegate.
		/// </summary>
		public void OnDTMF(Int32 CallID, Byte Digit)
		{
			if (m_OnDTMFDelegate != null) m_OnDTMFDelegate(CallID, Digit);
		}

		public void OnFilePlayed()
		{
			if (m_OnFilePlayedDelegate != null) m_OnFilePlayedDelegate();
		}

		public void OnChangeState(Int32 CallID)
		{
			if (m_OnChangeStateDelegate != null) m_OnChangeStateDelegate(CallID);
		}

		/// <summary>
		/// Internal, so sinks are built only within this assembly; every field starts cleared, so
		/// no event reaches a handler until a delegate is assigned.
		/// </summary>
		internal ICPhonerEvents_SinkHelper()
		{
			m_dwCookie = 0;
			m_OnDTMFDelegate = null;
			m_OnFilePlayedDelegate = null;
			m_OnChangeStateDelegate = null;
		}
	}
}
