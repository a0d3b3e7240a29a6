/*
 * Handler for Transference; the flag and the key pass in and out by reference.
 */
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[ComVisible(false)]
	public delegate void __ActiveLock_TransferenceEventHandler([In, Out] ref bool WasSuccessful, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);
}
