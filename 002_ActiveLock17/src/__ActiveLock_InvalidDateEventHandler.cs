/*
 * Handler type for the argument-less InvalidDate event; hidden from COM.
 */
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[ComVisible(false)]
	public delegate void __ActiveLock_InvalidDateEventHandler();
}
