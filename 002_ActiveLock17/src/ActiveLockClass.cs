using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// The event interface name is double-null-terminated, as ComSourceInterfaces expects for its
	/// list of names.
	/// </summary>
	[ComSourceInterfaces("ActiveLock17.__ActiveLock\0\0")]
	[Guid("47EC5791-4E79-4161-9B17-98794B700717")]
	[TypeLibType(TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class ActiveLockClass : _ActiveLock, ActiveLock, __ActiveLock_Event
	{
		/// <summary>
		/// DispId -552 is the standard dispatch id for an About box. COM callers find the method by
		/// this id, not by name.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public extern virtual void About();
		/// <summary>
		/// The key goes in by reference as a BSTR, so the component may rewrite it and the caller
		/// sees the new value.
		/// </summary>
		[DispId(1610809363)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Register([MarshalAs(UnmanagedType.BStr), In, Out] ref string LiberationKey);
		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Reset();
		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Transfer([MarshalAs(UnmanagedType.BStr), In, Out] ref string OtherSoftwareCode);
		[DispId(1610809370)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void KeyGen();
	}
}
