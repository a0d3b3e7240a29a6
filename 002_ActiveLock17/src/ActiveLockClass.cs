/*
 * Declares the managed view of a COM licensing control. Every member is extern and marked
 * InternalCall, so no body runs in .NET and the runtime's COM interop forwards each call to the
 * component with this Guid. Properties and methods are reached through _ActiveLock with the same
 * DispIds. The three events come from the __ActiveLock source interface, whose methods
 * __ActiveLock_SinkHelper turns into delegate calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ActiveLock17
{
	/// <summary>
	/// The attribute takes a null-separated list of interface names, which is why the string ends
	/// in two nulls; here it names only __ActiveLock as the event source.
	/// </summary>
	[ComSourceInterfaces("ActiveLock17.__ActiveLock\0\0")]
	[Guid("47EC5791-4E79-4161-9B17-98794B700717")]
	[TypeLibType(TypeLibTypeFlags.FControl)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class ActiveLockClass : _ActiveLock, ActiveLock, __ActiveLock_Event
	{
		/// <summary>
		/// Each DispId here must equal the one on the same member of _ActiveLock, because
		/// late-bound callers reach the component by number, not by name.
		/// </summary>
		[DispId(1745027087)]
		public extern virtual THastType HashAlgorithm { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		/// <summary>
		/// Write-only: a key can be handed to the component but never read back through this
		/// property.
		/// </summary>
		[DispId(1745027086)]
		public extern virtual string LiberationKey { [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027085)]
		public extern virtual bool LockToComputerName { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027084)]
		public extern virtual bool LockToHardDrive { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027083)]
		public extern virtual bool LockToWindowsSerial { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027082)]
		public extern virtual bool LockToRandomNumber { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027081)]
		public extern virtual string RegistryPath { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027080)]
		public extern virtual string SoftwareCode { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		[DispId(1745027079)]
		public extern virtual int Counter { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027078)]
		public extern virtual int UsedDays { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027077)]
		public extern virtual bool RegisteredUser { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		[DispId(1745027076)]
		public extern virtual string SoftwareName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		[DispId(1745027075)]
		public extern virtual string Salt { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: MarshalAs(UnmanagedType.BStr)] set; }
		/// <summary>
		/// short maps to a 16-bit COM integer, so lengths above 32767 cannot be set.
		/// </summary>
		[DispId(1745027074)]
		public extern virtual short LiberationKeyLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027073)]
		public extern virtual short SoftwareCodeLength { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] set; }
		[DispId(1745027072)]
		public extern virtual DateTime LastRunDate { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// Extern events: adding or removing a handler is done by the runtime, not by code in this
		/// class.
		/// </summary>
		public extern virtual event __ActiveLock_RegistrationEventHandler Registration;
		public extern virtual event __ActiveLock_TransferenceEventHandler Transference;
		public extern virtual event __ActiveLock_InvalidDateEventHandler InvalidDate;
		/// <summary>
		/// -552 is the standard about-box dispatch id, and FHidden keeps About out of type-library
		/// browsers.
		/// </summary>
		[DispId(-552)]
		[MethodImpl(MethodImplOptions.InternalCall)]
		[TypeLibFunc(TypeLibFuncFlags.FHidden)]
		public extern virtual void About();
		/// <summary>
		/// The key is passed In and Out by reference, so a value the component writes into it is
		/// visible to the caller after the call.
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
