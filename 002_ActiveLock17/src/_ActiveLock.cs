/*
 * Declares the component's default interface, through which ActiveLockClass exposes its properties
 * and methods. It is ComImport and dual, so calls can go either by vtable slot or by DispId. Both
 * the member order and the DispIds therefore have to match the component's type library.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// FHidden keeps the interface out of browsers, and FNonExtensible tells callers that no
	/// members are added at run time.
	/// </summary>
	[Guid("1451C3C2-8A2E-443C-9277-C9485E846F7F")]
	[TypeLibType(TypeLibTypeFlags.FHidden | TypeLibTypeFlags.FDual | TypeLibTypeFlags.FNonExtensible | TypeLibTypeFlags.FDispatchable)]
	[ComImport]
	public interface _ActiveLock
	{
		/// <summary>
		/// Members of a ComImport interface take vtable slots in declaration order, so inserting,
		/// removing or reordering any of them shifts every later slot and breaks early-bound calls.
		/// </summary>
		[DispId(1745027087)]
		THastType HashAlgorithm { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027086)]
		string LiberationKey { [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027085)]
		bool LockToComputerName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027084)]
		bool LockToHardDrive { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027083)]
		bool LockToWindowsSerial { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027082)]
		bool LockToRandomNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027081)]
		string RegistryPath { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		/// <summary>
		/// SoftwareCode, Counter, UsedDays, RegisteredUser and LastRunDate have only getters: they
		/// are values the component reports, not settings.
		/// </summary>
		[DispId(1745027080)]
		string SoftwareCode { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		[DispId(1745027079)]
		int Counter { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027078)]
		int UsedDays { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027077)]
		bool RegisteredUser { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027076)]
		string SoftwareName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027075)]
		string Salt { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027074)]
		short LiberationKeyLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027073)]
		short SoftwareCodeLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027072)]
		DateTime LastRunDate { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// The methods appear here in a different order than in ActiveLockClass; the class maps to
		/// them by interface, but this order is the one the vtable uses.
		/// </summary>
		[DispId(1610809361)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Reset();
		[DispId(1610809362)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Transfer([MarshalAs(UnmanagedType.BStr), In, Out] ref string OtherSoftwareCode);
		/// <summary>
		/// Register and Transfer take their string by reference In and Out, so the component can
		/// return a changed value in the same argument.
		/// </summary>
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
