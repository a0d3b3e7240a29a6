// Stand-in for the ActiveLock 1.7 ActiveX licensing control (CLSID 47EC5791-4E79-4161-9B17-98794B700717),
// compiled into AxInterop.ActiveLock17 off Windows only, where the control can't be had. The trial
// stays in force: it keeps the first run, the last run and a start count per user in the registry,
// refuses every key, and raises the control's events to each sink advised on its connection point.
namespace AxActiveLock17
{
    using System;
    using System.Collections.Generic;
    using System.Globalization;
    using System.Runtime.InteropServices;
    using System.Security.Cryptography;
    using System.Text;
    using System.Windows.Forms;
    using ActiveLock17;
    using Microsoft.Win32;

    [Guid("47EC5791-4E79-4161-9B17-98794B700717")]
    public class ActiveLockStandIn : _ActiveLock, UCOMIConnectionPointContainer, UCOMIConnectionPoint
    {
        private readonly Dictionary<int, __ActiveLock> sinks = new Dictionary<int, __ActiveLock>();
        private int lastCookie;
        private bool started;
        private DateTime firstRun, lastRun;
        private int counter;

        public THastType HashAlgorithm { get; set; }
        public bool LockToComputerName { get; set; }
        public bool LockToHardDrive { get; set; }
        public bool LockToWindowsSerial { get; set; }
        public bool LockToRandomNumber { get; set; }
        public string RegistryPath { get; set; } = "";
        public string SoftwareName { get; set; } = "";
        public string Salt { get; set; } = "";
        public short LiberationKeyLength { get; set; }
        public short SoftwareCodeLength { get; set; }

        public bool RegisteredUser
        {
            get { return false; }
        }

        public string LiberationKey
        {
            set { Register(ref value); }
        }

        public int Counter
        {
            get { Start(); return counter; }
        }

        public int UsedDays
        {
            get { Start(); return (DateTime.Today - firstRun.Date).Days; }
        }

        public DateTime LastRunDate
        {
            get { Start(); return lastRun; }
        }

        public string SoftwareCode
        {
            get
            {
                string text = SoftwareName + Salt + (LockToComputerName ? Environment.MachineName : "");
                byte[] digest;
                using (System.Security.Cryptography.HashAlgorithm hash = HashAlgorithm == THastType.htMD5 ? (System.Security.Cryptography.HashAlgorithm)MD5.Create() : SHA1.Create())
                {
                    digest = hash.ComputeHash(Encoding.UTF8.GetBytes(text));
                }
                string code = BitConverter.ToString(digest).Replace("-", "");
                return SoftwareCodeLength > 0 && SoftwareCodeLength < code.Length ? code.Substring(0, SoftwareCodeLength) : code;
            }
        }

        /// <summary>
        /// The bookkeeping of this start, done once when the trial is first read: the key is named
        /// by RegistryPath or SoftwareName, which are set after the control is created. Now is
        /// stored as the last run unless the stored one is later, so a clock set back stays seen.
        /// </summary>
        private void Start()
        {
            if (started)
            {
                return;
            }
            started = true;
            DateTime now = DateTime.Now;
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(@"Software\" + (RegistryPath != "" ? RegistryPath : SoftwareName)))
            {
                firstRun = ReadDate(key, "FirstRun", now);
                lastRun = ReadDate(key, "LastRun", now);
                counter = Convert.ToInt32(key.GetValue("Count", 0)) + 1;
                key.SetValue("FirstRun", firstRun.ToString("o"));
                key.SetValue("LastRun", (lastRun > now ? lastRun : now).ToString("o"));
                key.SetValue("Count", counter);
            }
        }

        private static DateTime ReadDate(RegistryKey key, string name, DateTime missing)
        {
            object value = key.GetValue(name);
            return value == null ? missing : DateTime.Parse((string)value, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind);
        }

        public void Register(ref string LiberationKey)
        {
            bool wasSuccessful = false;
            foreach (__ActiveLock sink in new List<__ActiveLock>(sinks.Values))
            {
                sink.Registration(ref wasSuccessful);
            }
        }

        public void Transfer(ref string OtherSoftwareCode)
        {
            bool wasSuccessful = false;
            string liberationKey = "";
            foreach (__ActiveLock sink in new List<__ActiveLock>(sinks.Values))
            {
                sink.Transference(ref wasSuccessful, ref liberationKey);
            }
        }

        public void Reset()
        {
        }

        public void KeyGen()
        {
            throw new NotSupportedException("The stand-in makes no keys.");
        }

        public void About()
        {
            MessageBox.Show("Stand-in for the ActiveLock 1.7 control: the trial is counted and every key is refused.", "About");
        }

        public void FindConnectionPoint(ref Guid riid, out UCOMIConnectionPoint ppCP)
        {
            // A riid other than the event interface gives null here, where a COM container fails
            // with CONNECT_E_NOCONNECTION, which this interop signature raises as a COMException.
            ppCP = riid == typeof(__ActiveLock).GUID ? this : null;
        }

        public void EnumConnectionPoints(out UCOMIEnumConnectionPoints ppEnum)
        {
            throw new NotSupportedException();
        }

        public void GetConnectionInterface(out Guid pIID)
        {
            pIID = typeof(__ActiveLock).GUID;
        }

        public void GetConnectionPointContainer(out UCOMIConnectionPointContainer ppCPC)
        {
            ppCPC = this;
        }

        public void Advise(object pUnkSink, out int pdwCookie)
        {
            pdwCookie = ++lastCookie;
            // A sink that is not of the event interface makes this cast throw
            // InvalidCastException, where COM's Advise fails with CONNECT_E_CANNOTCONNECT.
            sinks.Add(pdwCookie, (__ActiveLock)pUnkSink);
        }

        public void Unadvise(int dwCookie)
        {
            // An unknown or already removed cookie is ignored here, where COM's Unadvise fails
            // with CONNECT_E_NOCONNECTION.
            sinks.Remove(dwCookie);
        }

        public void EnumConnections(out UCOMIEnumConnections ppEnum)
        {
            throw new NotSupportedException();
        }
    }
}
