// Stand-in for System.Windows.Forms.AxHost, the host of the outside ActiveX controls, which Mono
// does not implement. AxFvxFPM.cs binds to it unchanged, and the other stand-in controls share it.
// EndInit, which the designer code calls, creates the stand-in object whose Guid is the control's
// CLSID, then attaches it as the real host would.
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxFVXCOMFPMLib {
	public class AxHost : Control, ISupportInitialize {
		private readonly Guid clsid;
		private object instance;

		protected AxHost(string clsid) {
			this.clsid = new Guid(clsid);
		}

		public System.Windows.Forms.AxHost.State OcxState { get; set; }

		public object GetOcx() {
			return instance;
		}

		public void BeginInit() {
		}

		public void EndInit() {
			if (instance != null) {
				return;
			}
			foreach (Type type in typeof(AxHost).Assembly.GetTypes()) {
				if (type.IsClass && !type.IsImport && type.GUID == clsid && type.IsDefined(typeof(GuidAttribute), false)) {
					instance = Activator.CreateInstance(type);
				}
			}
			AttachInterfaces();
			CreateSink();
		}

		protected override void Dispose(bool disposing) {
			if (disposing && instance != null) {
				DetachSink();
				instance = null;
			}
			base.Dispose(disposing);
		}

		protected virtual void AttachInterfaces() {
		}

		protected virtual void CreateSink() {
		}

		protected virtual void DetachSink() {
		}

		// The stand-in host offers no verbs, so the about-box handler is not kept.
		protected void SetAboutBoxDelegate(AboutBoxDelegate d) {
		}

		public delegate void AboutBoxDelegate();

		public enum ActiveXInvokeKind {
			MethodInvoke,
			PropertyGet,
			PropertySet
		}

		[AttributeUsage(AttributeTargets.Class)]
		public sealed class ClsidAttribute : Attribute {
			public ClsidAttribute(string clsid) {
				Value = clsid;
			}

			public string Value { get; }
		}

		public class InvalidActiveXStateException : Exception {
			public InvalidActiveXStateException(string name, ActiveXInvokeKind kind)
				: base("The ActiveX control is not attached: " + kind + " " + name) {
			}
		}

		// Events of the stand-in objects reach their wrappers directly, so no connection point is
		// advised; Disconnect only forgets the sink.
		public class ConnectionPointCookie {
			private object sink;

			public ConnectionPointCookie(object source, object sink, Type eventInterface) {
				if (!eventInterface.IsInstanceOfType(sink)) {
					throw new InvalidCastException();
				}
				this.sink = sink;
			}

			public void Disconnect() {
				sink = null;
			}
		}
	}
}
