/*
 * Connects .NET delegates to COM events raised through a connection point. Each add_ method finds
 * the connection point through Init when there is none yet, creates one sink helper per delegate,
 * advises it, and keeps the returned cookie with the delegate in a list. Each remove_ method finds
 * the first helper holding an equal delegate and unadvises its cookie. When that was the last
 * helper, it also releases the connection point and drops the list, so the next add starts over
 * with Init. Every add and remove locks on the provider instance, so the list and the connection
 * point change together.
 */
namespace ActiveLock17 {
	using System;
	using System.Threading;
	using System.Collections;
	using System.Runtime.InteropServices;

	[ClassInterface(ClassInterfaceType.None)]
	internal sealed partial class __ActiveLock_EventProvider: __ActiveLock_Event, IDisposable {
		/// <summary>
		/// Set once by the constructor and used by Init to find the connection point.
		/// </summary>
		private UCOMIConnectionPointContainer m_ConnectionPointContainer;
		/// <summary>
		/// Holds one sink helper per subscribed delegate; it is null until the first add and again
		/// after the last remove.
		/// </summary>
		private ArrayList m_aEventSinkHelpers;
		private UCOMIConnectionPoint m_ConnectionPoint;
	
		public void add_InvalidDate(__ActiveLock_InvalidDateEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				// The connection point is null before the first subscription and again after the
				// last remove released it, so Init runs in either case.
				if(m_ConnectionPoint == null)
					Init();
				__ActiveLock_SinkHelper aEventSinkHelper = new __ActiveLock_SinkHelper();
				// Remove later passes the cookie returned here to Unadvise.
				m_ConnectionPoint.Advise(aEventSinkHelper, out aEventSinkHelper.m_dwCookie);
				aEventSinkHelper.m_InvalidDateDelegate = EventDelegate;
				m_aEventSinkHelpers.Add(aEventSinkHelper);
			}
			finally {
				Monitor.Exit(this);
			}
		}
	
		public void remove_InvalidDate(__ActiveLock_InvalidDateEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				// A null list means nothing is subscribed, so the loop is skipped and the call
				// does nothing.
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 < count) {
					while (true) {
						__ActiveLock_SinkHelper helper = (__ActiveLock_SinkHelper)m_aEventSinkHelpers[index];
						// Helpers for other events have this field null and are skipped; only the
						// first equal delegate is removed.
						if(helper.m_InvalidDateDelegate != null && helper.m_InvalidDateDelegate.Equals(EventDelegate)) {
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							// count is the size before RemoveAt, so 1 means the list is now empty:
							// with two helpers count is 2 and the connection point stays, with one
							// it is 1 and everything is released.
							if(count != 1) break;
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						// Ends the loop after all count entries are checked without a match.
						if(++index >= count) break;
					}
				}
			}
			finally {
				Monitor.Exit(this);
			}
		}
		
		public void add_Transference(__ActiveLock_TransferenceEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				if(m_ConnectionPoint == null)
					Init();
				__ActiveLock_SinkHelper aEventSinkHelper = new __ActiveLock_SinkHelper();
				m_ConnectionPoint.Advise(aEventSinkHelper, out aEventSinkHelper.m_dwCookie);
				aEventSinkHelper.m_TransferenceDelegate = EventDelegate;
				m_aEventSinkHelpers.Add(aEventSinkHelper);
			}
			finally {
				Monitor.Exit(this);
			}
		}
	
		public void remove_Transference(__ActiveLock_TransferenceEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 < count) {
					while (true) {
						__ActiveLock_SinkHelper helper = (__ActiveLock_SinkHelper)m_aEventSinkHelpers[index];
						// Same matching and release rules as remove_InvalidDate, applied to the
						// Transference field.
						if(helper.m_TransferenceDelegate != null && helper.m_TransferenceDelegate.Equals(EventDelegate)) {
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if(count != 1) break;
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						if(++index >= count) break;
					}
				}
			}
			finally {
				Monitor.Exit(this);
			}
		}
		
		public void add_Registration(__ActiveLock_RegistrationEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				if(m_ConnectionPoint == null)
					Init();
				__ActiveLock_SinkHelper aEventSinkHelper = new __ActiveLock_SinkHelper();
				m_ConnectionPoint.Advise(aEventSinkHelper, out aEventSinkHelper.m_dwCookie);
				aEventSinkHelper.m_RegistrationDelegate = EventDelegate;
				m_aEventSinkHelpers.Add(aEventSinkHelper);
			}
			finally {
				Monitor.Exit(this);
			}
		}
	
		public void remove_Registration(__ActiveLock_RegistrationEventHandler EventDelegate) {
			Monitor.Enter(this);
			try {
				int count = m_aEventSinkHelpers == null ? 0 : m_aEventSinkHelpers.Count;
				int index = 0;
				if (0 < count) {
					while (true) {
						__ActiveLock_SinkHelper helper = (__ActiveLock_SinkHelper)m_aEventSinkHelpers[index];
						// Same matching and release rules as remove_InvalidDate, applied to the
						// Registration field.
						if(helper.m_RegistrationDelegate != null && helper.m_RegistrationDelegate.Equals(EventDelegate)) {
							m_aEventSinkHelpers.RemoveAt(index);
							m_ConnectionPoint.Unadvise(helper.m_dwCookie);
							if(count != 1) break;
							Marshal.ReleaseComObject(m_ConnectionPoint);
							m_ConnectionPoint = null;
							m_aEventSinkHelpers = null;
							break;
						}
						if(++index >= count) break;
					}
				}
			}
			finally {
				Monitor.Exit(this);
			}
		}
	
		public __ActiveLock_EventProvider(object container) { 
			// The cast throws InvalidCastException if the object does not implement
			// UCOMIConnectionPointContainer.
			m_ConnectionPointContainer = (UCOMIConnectionPointContainer) container; }
	
		/// <summary>
		/// SuppressFinalize keeps the runtime from finalizing the object again after this explicit
		/// call.
		/// </summary>
		public void Dispose() { Finalize(); GC.SuppressFinalize(this); }
	
		private void Init() {
			// The GUID of the __ActiveLock type identifies the outgoing interface to look up.
			Guid guid = typeof(__ActiveLock).GUID;
			m_ConnectionPointContainer.FindConnectionPoint(ref guid, out m_ConnectionPoint);
			m_aEventSinkHelpers = new ArrayList();
		}
	}
}
