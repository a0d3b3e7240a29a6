/*
 * Maps the add and remove of each of the three .NET events onto the provider's add_ and remove_
 * methods for that event. Finalize, holding the provider's own monitor, unadvises the cookie of
 * every sink helper still listed, empties that list and releases the connection point; with no
 * connection point it does nothing.
 */
namespace ActiveLock17 {
	using System.Runtime.InteropServices;

	internal sealed partial class __ActiveLock_EventProvider {
		event __ActiveLock_RegistrationEventHandler __ActiveLock_Event.Registration {
			add { add_Registration(value); }
			remove { remove_Registration(value); }
		}

		event __ActiveLock_TransferenceEventHandler __ActiveLock_Event.Transference {
			add { add_Transference(value); }
			remove { remove_Transference(value); }
		}

		event __ActiveLock_InvalidDateEventHandler __ActiveLock_Event.InvalidDate {
			add { add_InvalidDate(value); }
			remove { remove_InvalidDate(value); }
		}

		/// <summary>
		/// Unadvises every sink helper still held and releases the connection point.
		/// </summary>
		public void Finalize() {
			System.Threading.Monitor.Enter(this);
			try {
				if (m_ConnectionPoint != null) {
					foreach (__ActiveLock_SinkHelper helper in m_aEventSinkHelpers)
						m_ConnectionPoint.Unadvise(helper.m_dwCookie);
					m_aEventSinkHelpers.Clear();
					Marshal.ReleaseComObject(m_ConnectionPoint);
				}
			}
			catch (System.Exception) {
			}
			finally {
				System.Threading.Monitor.Exit(this);
			}
		}
	}
}
