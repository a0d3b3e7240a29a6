/*
 * Hosts a COM ActiveX control, identified by a fixed CLSID, as a Windows Forms control whose
 * properties, methods and events forward to the native object. AttachInterfaces, an AxHost
 * override, fetches the native interface into the ocx field. CreateSink then uses that field to
 * connect an event sink through a connection-point cookie, and DetachSink disconnects it again.
 * Every public property and method checks that ocx is set before forwarding, so none of them work
 * before attachment. Events coming back from the control reach subscribers through the internal
 * Raise methods, which invoke delegate lists kept by hand-written add and remove accessors; two
 * small argument classes and two delegate types describe the Transference and Registration
 * payloads.
 */
namespace AxActiveLock17
{
    using System;
    using System.Runtime.InteropServices;
    using System.ComponentModel;
    using System.Drawing.Design;
    using System.Windows.Forms;
    using System.Windows.Forms.Design;


    /// <summary>
    /// ClsidAttribute names the COM class the host creates and matches the string passed to the
    /// base constructor. DefaultEvent makes Registration the event the Windows Forms designer wires
    /// up when the control is double-clicked, and DesignTimeVisible lets the control appear in the
    /// designer.
    /// </summary>
    [System.ComponentModel.DesignTimeVisibleAttribute(true), System.ComponentModel.DefaultEventAttribute("Registration"), System.Windows.Forms.AxHost.ClsidAttribute("{47ec5791-4e79-4161-9b17-98794b700717}")]
    public class AxActiveLock : System.Windows.Forms.AxHost
    {

        /// <summary>
        /// Native interface that every member forwards to. It is null until AttachInterfaces stores
        /// it, and a null here is the state each member guards against.
        /// </summary>
        private ActiveLock17._ActiveLock ocx;

        /// <summary>
        /// Event sink object handed to the connection point in CreateSink. This field is the
        /// wrapper's only reference to it while the connection is live.
        /// </summary>
        private AxActiveLockEventMulticaster eventMulticaster;

        /// <summary>
        /// Handle for the connection made in CreateSink, which DetachSink uses to disconnect. It
        /// stays null if CreateSink never ran or failed before the assignment.
        /// </summary>
        private System.Windows.Forms.AxHost.ConnectionPointCookie cookie;

        /// <summary>
        /// Backing delegate lists for the three events; null means no subscribers, which each Raise
        /// method tests before invoking.
        /// </summary>
        private System.EventHandler invalidDateHandler;

        private __ActiveLock_TransferenceEventHandler transferenceHandler;

        private __ActiveLock_RegistrationEventHandler registrationHandler;

        public AxActiveLock() : 
                base("47ec5791-4e79-4161-9b17-98794b700717")
        {
            // Routes the host's About-box request to About, which forwards to the native control
            // and so throws while ocx is still null.
            this.SetAboutBoxDelegate(new System.Windows.Forms.AxHost.AboutBoxDelegate(this.About));
        }

        /// <summary>
        /// DispId values tie each member to the control's dispatch ID. Hidden serialization keeps
        /// the designer from writing these properties out as ordinary assignments in generated
        /// initialization code.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027087), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual ActiveLock17.THastType HashAlgorithm
        {
            get
            {
                // Same guard in every member: before the native object is attached, the call
                // throws InvalidActiveXStateException naming the member and whether it was a get,
                // a set or a method call, instead of failing on a null reference.
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HashAlgorithm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.HashAlgorithm;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("HashAlgorithm", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.HashAlgorithm = value;
            }
        }

        /// <summary>
        /// Write-only and hidden from the property grid by Browsable(false). The value goes
        /// straight to the native control and cannot be read back through this wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027086), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual string LiberationKey
        {
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LiberationKey", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LiberationKey = value;
            }
        }

        /// <summary>
        /// The four LockTo flags are independent booleans passed straight through; the wrapper
        /// applies no rules about combining them.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027085), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToComputerName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToComputerName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToComputerName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToComputerName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToComputerName = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027084), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToHardDrive
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToHardDrive", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToHardDrive;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToHardDrive", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToHardDrive = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027083), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToWindowsSerial
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToWindowsSerial", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToWindowsSerial;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToWindowsSerial", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToWindowsSerial = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027082), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual bool LockToRandomNumber
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToRandomNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LockToRandomNumber;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LockToRandomNumber", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LockToRandomNumber = value;
            }
        }

        /// <summary>
        /// Passed through unchanged in both directions; any checking of the path's form happens, if
        /// at all, inside the native control.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027081), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string RegistryPath
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RegistryPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegistryPath;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RegistryPath", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.RegistryPath = value;
            }
        }

        /// <summary>
        /// Read-only and not browsable, as are Counter, UsedDays, RegisteredUser and LastRunDate.
        /// These values come only from the native control and have no setter in this wrapper.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027080), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual string SoftwareCode
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SoftwareCode", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareCode;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027079), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual int Counter
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Counter", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Counter;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027078), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual int UsedDays
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("UsedDays", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.UsedDays;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027077), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual bool RegisteredUser
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("RegisteredUser", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.RegisteredUser;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027076), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string SoftwareName
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SoftwareName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareName;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SoftwareName", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SoftwareName = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027075), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual string Salt
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Salt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.Salt;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Salt", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.Salt = value;
            }
        }

        /// <summary>
        /// Typed as short, so only values from -32768 to 32767 can be passed. SoftwareCodeLength
        /// has the same type, and the wrapper adds no range checks for either.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1745027074), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short LiberationKeyLength
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LiberationKeyLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LiberationKeyLength;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LiberationKeyLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.LiberationKeyLength = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027073), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)]
        public virtual short SoftwareCodeLength
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SoftwareCodeLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.SoftwareCodeLength;
            }
            set
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SoftwareCodeLength", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertySet);
                }
                this.ocx.SoftwareCodeLength = value;
            }
        }

        [System.Runtime.InteropServices.DispIdAttribute(1745027072), System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden), System.ComponentModel.BrowsableAttribute(false)]
        public virtual System.DateTime LastRunDate
        {
            get
            {
                if ((this.ocx == null))
                {
                    throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("LastRunDate", System.Windows.Forms.AxHost.ActiveXInvokeKind.PropertyGet);
                }
                return this.ocx.LastRunDate;
            }
        }

        /// <summary>
        /// Add and remove are marked Synchronized, so the runtime locks on this instance for each
        /// call. Two threads subscribing at the same moment therefore cannot overwrite each other's
        /// Combine result.
        /// </summary>
        public event System.EventHandler InvalidDate
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                // Combine with a null field yields just the new handler. Remove of a handler that
                // is not present leaves the list unchanged, and removing the last handler sets the
                // field back to null.
                this.invalidDateHandler = ((System.EventHandler)(System.Delegate.Combine(this.invalidDateHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.invalidDateHandler = ((System.EventHandler)(System.Delegate.Remove(this.invalidDateHandler, value)));
            }
        }

        /// <summary>
        /// Handlers receive a __ActiveLock_TransferenceEvent carrying a success flag and a key
        /// string; the accessors follow the same locking pattern as InvalidDate.
        /// </summary>
        public event __ActiveLock_TransferenceEventHandler Transference
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.transferenceHandler = ((__ActiveLock_TransferenceEventHandler)(System.Delegate.Combine(this.transferenceHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.transferenceHandler = ((__ActiveLock_TransferenceEventHandler)(System.Delegate.Remove(this.transferenceHandler, value)));
            }
        }

        /// <summary>
        /// The designer's default event; handlers receive only a success flag in
        /// __ActiveLock_RegistrationEvent.
        /// </summary>
        public event __ActiveLock_RegistrationEventHandler Registration
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            add
            {
                this.registrationHandler = ((__ActiveLock_RegistrationEventHandler)(System.Delegate.Combine(this.registrationHandler, value)));
            }
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.Synchronized)]
            remove
            {
                this.registrationHandler = ((__ActiveLock_RegistrationEventHandler)(System.Delegate.Remove(this.registrationHandler, value)));
            }
        }

        /// <summary>
        /// Returns nothing, so callers have to read any outcome afterward from the control's
        /// properties or its events.
        /// </summary>
        public virtual void KeyGen()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("KeyGen", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.KeyGen();
        }

        /// <summary>
        /// Public as well as wired to the host's About box, so code can make the same native About
        /// call directly.
        /// </summary>
        public virtual void About()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("About", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.About();
        }

        /// <summary>
        /// The key is passed by reference, so the native control can replace the caller's string.
        /// C# therefore requires a variable here, not a literal or a property.
        /// </summary>
        public virtual void Register(ref string liberationKey)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Register", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Register(ref liberationKey);
        }

        /// <summary>
        /// Same by-reference passing as Register: otherSoftwareCode may hold a different value when
        /// the call returns.
        /// </summary>
        public virtual void Transfer(ref string otherSoftwareCode)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Transfer", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Transfer(ref otherSoftwareCode);
        }

        /// <summary>
        /// Forwards directly. Nothing in this wrapper caches native values, because every property
        /// reads through to ocx, so nothing needs clearing here.
        /// </summary>
        public virtual void Reset()
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("Reset", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            this.ocx.Reset();
        }

        /// <summary>
        /// AxHost override that connects the control's events. The multicaster is built around this
        /// wrapper, and the cookie subscribes it to the control's __ActiveLock event interface.
        /// </summary>
        protected override void CreateSink()
        {
            try
            {
                this.eventMulticaster = new AxActiveLockEventMulticaster(this);
                // This reads ocx, so it only succeeds after AttachInterfaces has stored the
                // interface. If ocx is null or the control does not offer that event interface,
                // the cookie constructor throws and the catch swallows the exception. Properties
                // and methods then still forward, but no events arrive.
                this.cookie = new System.Windows.Forms.AxHost.ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(ActiveLock17.__ActiveLock));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost override that ends the event connection made in CreateSink.
        /// </summary>
        protected override void DetachSink()
        {
            try
            {
                // If CreateSink failed, cookie is null and this call throws. The empty catch
                // swallows that too, so detaching never lets an exception out of this method.
                this.cookie.Disconnect();
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// AxHost override that runs after the native object exists and gives every forwarding
        /// member its target.
        /// </summary>
        protected override void AttachInterfaces()
        {
            try
            {
                // The cast to the _ActiveLock interface is where a mismatched control would fail.
                // The exception is swallowed, leaving ocx null, so afterwards each member throws
                // InvalidActiveXStateException instead.
                this.ocx = ((ActiveLock17._ActiveLock)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }

        /// <summary>
        /// Internal, so only code in this assembly can fire InvalidDate. Sender and arguments are
        /// passed to subscribers unchanged.
        /// </summary>
        internal void RaiseOnInvalidDate(object sender, System.EventArgs e)
        {
            // With no subscribers the field is null and the call does nothing; with several, each
            // handler runs in subscription order.
            if ((this.invalidDateHandler != null))
            {
                this.invalidDateHandler(sender, e);
            }
        }

        /// <summary>
        /// Fires Transference with the argument object it was given, so every handler sees the same
        /// instance.
        /// </summary>
        internal void RaiseOnTransference(object sender, __ActiveLock_TransferenceEvent e)
        {
            if ((this.transferenceHandler != null))
            {
                this.transferenceHandler(sender, e);
            }
        }

        /// <summary>
        /// Fires Registration the same way; nothing happens when no handler is subscribed.
        /// </summary>
        internal void RaiseOnRegistration(object sender, __ActiveLock_RegistrationEvent e)
        {
            if ((this.registrationHandler != null))
            {
                this.registrationHandler(sender, e);
            }
        }
    }

    /// <summary>
    /// Payload for Transference. Its fields are public and writable, so a handler can change them,
    /// and later handlers in the same delegate list see that change because they share the
    /// instance.
    /// </summary>
    public class __ActiveLock_TransferenceEvent
    {

        public bool wasSuccessful;

        public string liberationKey;

        public __ActiveLock_TransferenceEvent(bool wasSuccessful, string liberationKey)
        {
            this.wasSuccessful = wasSuccessful;
            this.liberationKey = liberationKey;
        }
    }

    /// <summary>
    /// Payload for Registration. It carries only the success flag supplied when the object is
    /// constructed.
    /// </summary>
    public class __ActiveLock_RegistrationEvent
    {

        public bool wasSuccessful;

        public __ActiveLock_RegistrationEvent(bool wasSuccessful)
        {
            this.wasSuccessful = wasSuccessful;
        }
    }

    /// <summary>
    /// Delegate shape for Registration: the sender plus the argument object, both passed through by
    /// RaiseOnRegistration.
    /// </summary>
    public delegate void __ActiveLock_RegistrationEventHandler(object sender, __ActiveLock_RegistrationEvent e);

    /// <summary>
    /// Delegate shape for Transference, matching RaiseOnTransference's parameters so that the
    /// delegate list can be invoked with them directly.
    /// </summary>
    public delegate void __ActiveLock_TransferenceEventHandler(object sender, __ActiveLock_TransferenceEvent e);
}
