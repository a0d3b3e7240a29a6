using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// The class interface: the default interface and the event interface of the control, created
	/// through ActiveLockClass.
	/// </summary>
	[CoClass(typeof(ActiveLockClass))]
	[Guid("1451C3C2-8A2E-443C-9277-C9485E846F7F")]
	[ComImport]
	public interface ActiveLock : _ActiveLock, __ActiveLock_Event
	{
	}
}
