using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// This is a dual interface. Its DispIds must match ActiveLockClass exactly, or late-bound
	/// calls reach the wrong method.
	/// </summary>
	[Guid("1451C3C2-8A2E-443C-9277-C9485E846F7F")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface _ActiveLock
	{
		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Reset();
		/// <summary>
		/// The code is passed both in and out, so the component may return a replacement string
		/// here.
		/// </summary>
		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Transfer([MarshalAs(UnmanagedType.BStr), In, Out] ref string OtherSoftwareCode);
		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Register([MarshalAs(UnmanagedType.BStr), In, Out] ref string LiberationKey);
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		void About();
		[DispId(1610809370)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void KeyGen();
	}
}
