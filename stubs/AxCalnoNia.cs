// Stand-in for the outside ActiveX wrapper of the pattern object (AxCalnoNia.AxFvxPattern),
// written like AxFvxFPM.cs: each member passes through to the attached CalnoNia.IFvxPattern4.
using System.ComponentModel;
using AxFVXCOMFPMLib;

namespace AxCalnoNia {
	[AxHost.ClsidAttribute("{74cf8030-925c-11d5-8e38-00024404787b}")]
	[DesignTimeVisible(true)]
	public class AxFvxPattern : AxHost {
		private CalnoNia.IFvxPattern4 ocx;

		public AxFvxPattern() : base("74cf8030-925c-11d5-8e38-00024404787b") {
			Visible = false;
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string LoadPattrenFileName {
			get {
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("LoadPattrenFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.LoadPattrenFileName;
			}
			set {
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("LoadPattrenFileName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.LoadPattrenFileName = value;
			}
		}

		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual string SavePattrenFileName {
			get {
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SavePattrenFileName", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				return this.ocx.SavePattrenFileName;
			}
			set {
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SavePattrenFileName", AxHost.ActiveXInvokeKind.PropertySet);
				}
				this.ocx.SavePattrenFileName = value;
			}
		}

		public virtual void GetErrReport(out int errRep) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetErrReport", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetErrReport(out errRep);
		}

		public virtual void Load() {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("Load", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Load();
		}

		public virtual void Save() {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("Save", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Save();
		}

		public virtual void MakePattern(object pIFvxImage, object pIRect, object pIFvPos) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("MakePattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.MakePattern(pIFvxImage, pIRect, pIFvPos);
		}

		public virtual void Disp(int lWindowPosX = -1, int lWindowPosY = -1) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("Disp", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.Disp(lWindowPosX, lWindowPosY);
		}

		public virtual void DefMask(int lWindowPosX = -1, int lWindowPosY = -1) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("DefMask", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.DefMask(lWindowPosX, lWindowPosY);
		}

		public virtual void GetCenterMarkOffset(out double dOffsetX, out double dOffsetY) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetCenterMarkOffset", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetCenterMarkOffset(out dOffsetX, out dOffsetY);
		}

		public virtual void GetPatternArea(object pArea) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetPatternArea", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			this.ocx.GetPatternArea(pArea);
		}

		protected override void AttachInterfaces() {
			try {
				this.ocx = ((CalnoNia.IFvxPattern4)(this.GetOcx()));
			}
			catch (System.Exception) {
			}
		}
	}
}
