// Stand-in for System.Windows.Forms.AxHost, compiled into AxInterop.ActiveLock17 off Windows only:
// Mono's AxHost cannot host an ActiveX control there. It holds only what AxActiveLock uses. EndInit
// creates the managed class of this assembly that carries the control's CLSID (stubs/ActiveLock.cs)
// and connects the wrapper to it, as the Windows host does when the form sites the control.
namespace System.Windows.Forms
{
    using System.ComponentModel;
    using System.Runtime.InteropServices;

    public abstract class AxHost : Control, ISupportInitialize
    {
        private readonly Guid clsid;
        private object instance;

        protected AxHost(string clsid)
        {
            this.clsid = new Guid(clsid);
        }

        // The About box is a designer's verb; nothing here offers it.
        protected void SetAboutBoxDelegate(AboutBoxDelegate d)
        {
        }

        public object GetOcx()
        {
            return instance;
        }

        protected virtual void AttachInterfaces()
        {
        }

        protected virtual void CreateSink()
        {
        }

        protected virtual void DetachSink()
        {
        }

        public void BeginInit()
        {
        }

        public void EndInit()
        {
            foreach (Type type in typeof(AxHost).Assembly.GetTypes())
            {
                if (!type.IsImport && type.IsDefined(typeof(GuidAttribute), false) && type.GUID == clsid)
                {
                    instance = Activator.CreateInstance(type);
                }
            }
            AttachInterfaces();
            CreateSink();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                DetachSink();
            }
            base.Dispose(disposing);
        }

        [AttributeUsage(AttributeTargets.Class)]
        public sealed class ClsidAttribute : Attribute
        {
            public ClsidAttribute(string clsid)
            {
                Value = clsid;
            }

            public string Value { get; }
        }

        protected delegate void AboutBoxDelegate();

        public enum ActiveXInvokeKind
        {
            MethodInvoke,
            PropertyGet,
            PropertySet
        }

        public class InvalidActiveXStateException : Exception
        {
            public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
                : base(kind + " of " + name + " before the control was created")
            {
            }
        }

        /// <summary>
        /// Advises the sink on the control's connection point for the event interface, and
        /// unadvises it on Disconnect.
        /// </summary>
        public class ConnectionPointCookie
        {
            private UCOMIConnectionPoint connectionPoint;
            private int cookie;

            public ConnectionPointCookie(object source, object sink, Type eventInterface)
            {
                Guid riid = eventInterface.GUID;
                ((UCOMIConnectionPointContainer)source).FindConnectionPoint(ref riid, out connectionPoint);
                connectionPoint.Advise(sink, out cookie);
            }

            public void Disconnect()
            {
                if (connectionPoint != null)
                {
                    connectionPoint.Unadvise(cookie);
                    connectionPoint = null;
                }
            }
        }
    }
}
