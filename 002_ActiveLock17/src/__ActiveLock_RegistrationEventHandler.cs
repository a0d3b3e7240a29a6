/*
 * Handler for Registration; WasSuccessful is by reference, so a handler may change it.
 */
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[ComVisible(false)]
	public delegate void __ActiveLock_RegistrationEventHandler([In, Out] ref bool WasSuccessful);
}
