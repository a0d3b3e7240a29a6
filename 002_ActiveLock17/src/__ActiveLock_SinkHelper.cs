/*
 * Receives the component's event calls as an __ActiveLock implementation and passes each one to
 * its matching delegate field. When that field is null, the call does nothing. Arguments go
 * through by reference, so values a handler changes flow back to the component.
 */
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[ClassInterface(ClassInterfaceType.None)]
	internal sealed class __ActiveLock_SinkHelper : __ActiveLock
	{
		public __ActiveLock_InvalidDateEventHandler m_InvalidDateDelegate;
		public __ActiveLock_TransferenceEventHandler m_TransferenceDelegate;
		public __ActiveLock_RegistrationEventHandler m_RegistrationDelegate;
		public int m_dwCookie;

		public void InvalidDate()
		{
			if (m_InvalidDateDelegate != null)
			{
				m_InvalidDateDelegate();
			}
		}

		public void Transference(ref bool WasSuccessful, ref string LiberationKey)
		{
			if (m_TransferenceDelegate != null)
			{
				m_TransferenceDelegate(ref WasSuccessful, ref LiberationKey);
			}
		}

		public void Registration(ref bool WasSuccessful)
		{
			if (m_RegistrationDelegate != null)
			{
				m_RegistrationDelegate(ref WasSuccessful);
			}
		}

		/// <summary>
		/// All delegates start null, so events are ignored until a handler is stored.
		/// </summary>
		internal __ActiveLock_SinkHelper()
		{
			m_dwCookie = 0;
			m_InvalidDateDelegate = null;
			m_TransferenceDelegate = null;
			m_RegistrationDelegate = null;
		}
	}
}
