/*
 * Declares the outgoing event interface the component calls. Because it is IDispatch-only, calls
 * arrive by DispIds 1 to 3, so those numbers matter while member order does not. PreserveSig
 * leaves return codes untranslated rather than turning them into exceptions.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	[Guid("A033E7DF-87C3-40F4-A386-E6CFCF59E125")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[InterfaceType(ComInterfaceType.InterfaceIsIDispatch)]
	[ComImport]
	public interface __ActiveLock
	{
		[DispId(1)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Registration([In, Out] ref bool WasSuccessful);
		[DispId(2)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		void Transference([In, Out] ref bool WasSuccessful, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string LiberationKey);
		[MethodImpl(MethodImplOptions.PreserveSig | MethodImplOptions.InternalCall)]
		[DispId(3)]
		void InvalidDate();
	}
}
