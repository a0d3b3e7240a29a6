using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// The .NET side of the __ActiveLock source interface; the provider advises a sink for each
	/// handler added.
	/// </summary>
	[ComEventInterface(typeof(__ActiveLock), typeof(__ActiveLock_EventProvider))]
	[TypeLibType(TypeLibTypeFlags.FHidden)]
	[ComVisible(false)]
	public interface __ActiveLock_Event
	{
		event __ActiveLock_RegistrationEventHandler Registration;
		event __ActiveLock_TransferenceEventHandler Transference;
		event __ActiveLock_InvalidDateEventHandler InvalidDate;
	}
}
