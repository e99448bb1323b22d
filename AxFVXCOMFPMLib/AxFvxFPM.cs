/*
 * Hosts a COM control on a Windows Forms surface by deriving from AxHost, which creates the COM
 * object from the class id passed to the constructor and then calls AttachInterfaces to store it
 * in ocx as IFvxFPM. Every property and method after that forwards straight to ocx with no
 * checking, conversion or caching. Each throws InvalidActiveXStateException while ocx is still
 * null. CreateSink connects an AxFvxFPMEventMulticaster to the control's event interface and keeps
 * the cookie that DetachSink later uses to disconnect. The three fields are the only shared state,
 * and AxHost's lifecycle calls set them rather than callers.
 */
using System;
using System.ComponentModel;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace AxFVXCOMFPMLib {
	/// <summary>
	/// Names the same class id that the constructor passes to AxHost as a string.
	/// </summary>
	[AxHost.ClsidAttribute("{56010262-9b92-4d83-92be-c197015158a9}")]
	[DesignTimeVisible(true)]
	public class AxFvxFPM : AxHost {
		/// <summary>
		/// Interface on the live COM object. It is null until AttachInterfaces succeeds, and it
		/// stays null if the cast there throws, in which case every member below throws
		/// InvalidActiveXStateException.
		/// </summary>
		private FVXCOMFPMLib.IFvxFPM ocx;
		/// <summary>
		/// Sink object handed to the connection point in CreateSink; this field keeps a reference
		/// to it alongside the cookie.
		/// </summary>
		private AxFvxFPMEventMulticaster eventMulticaster;
		/// <summary>
		/// Connection handle returned by ConnectionPointCookie, which DetachSink disconnects. It is
		/// null if CreateSink has not run or threw before this assignment.
		/// </summary>
		private ConnectionPointCookie cookie;
		
		/// <summary>
		/// The string is the COM class id that AxHost creates the control from. The constructor
		/// does not touch ocx, so no property or method works yet.
		/// </summary>
		public AxFvxFPM() : base("56010262-9b92-4d83-92be-c197015158a9") {
			// Routes AxHost's about-box request to AboutBox below, which forwards to the control
			// and throws if ocx is not yet attached.
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}
		
		/// <summary>
		/// Records dispatch id 0x1 for this member. The ids are hexadecimal, so 0xa below is 10 and
		/// 0x1a is 26.
		/// </summary>
		[DispId(0x1)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int InpArea_SX {
			get { 
				// Casting to object makes this a plain reference test against null. A read before
				// AttachInterfaces has run throws, naming the property and PropertyGet.
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_SX", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				// Read live from the COM object on every access with nothing cached, so two reads
				// can differ if the control changes the value in between.
				return this.ocx.InpArea_SX;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_SX", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				// Passed through unchanged with no range check, so any int, including zero and
				// negatives, reaches the control, which alone decides whether to accept it.
				this.ocx.InpArea_SX = value;
			}
		}
		
		/// <summary>
		/// InpArea_SY, InpArea_EX and InpArea_EY follow the same pattern. The four values are
		/// independent on this side: nothing orders start against end or keeps them in step with
		/// SetInspectArea.
		/// </summary>
		[DispId(0x2)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int InpArea_SY {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_SY", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.InpArea_SY;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_SY", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.InpArea_SY = value;
			}
		}
		
		[DispId(0x3)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int InpArea_EX {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_EX", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.InpArea_EX;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_EX", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.InpArea_EX = value;
			}
		}
		
		[DispId(0x4)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int InpArea_EY {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_EY", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.InpArea_EY;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("InpArea_EY", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.InpArea_EY = value;
			}
		}
		
		[DispId(0x5)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int SearchNum {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SearchNum", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.SearchNum;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SearchNum", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.SearchNum = value;
			}
		}
		
		[DispId(0x6)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AngleMin {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AngleMin", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AngleMin;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AngleMin", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AngleMin = value;
			}
		}
		
		[DispId(0x7)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AngleMax {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AngleMax", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AngleMax;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AngleMax", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AngleMax = value;
			}
		}
		
		[DispId(0x8)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ScaleMin {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ScaleMin", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.ScaleMin;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ScaleMin", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.ScaleMin = value;
			}
		}
		
		[DispId(0x9)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ScaleMax {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ScaleMax", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.ScaleMax;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ScaleMax", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.ScaleMax = value;
			}
		}
		
		[DispId(0xa)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CompRate {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CompRate", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CompRate;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CompRate", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CompRate = value;
			}
		}
		
		[DispId(0xb)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ErrWide {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ErrWide", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.ErrWide;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ErrWide", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.ErrWide = value;
			}
		}
		
		[DispId(0xc)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int LowCompScoreThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("LowCompScoreThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.LowCompScoreThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("LowCompScoreThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.LowCompScoreThresh = value;
			}
		}
		
		[DispId(0xd)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int HighCompScoreThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("HighCompScoreThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.HighCompScoreThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("HighCompScoreThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.HighCompScoreThresh = value;
			}
		}
		
		[DispId(0xe)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int SelectFilter {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SelectFilter", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.SelectFilter;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("SelectFilter", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.SelectFilter = value;
			}
		}
		
		[DispId(0xf)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CorrEdge_RegionWidth {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_RegionWidth", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_RegionWidth;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_RegionWidth", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_RegionWidth = value;
			}
		}
		
		[DispId(0x10)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CorrEdge_RegionHeight {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_RegionHeight", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_RegionHeight;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_RegionHeight", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_RegionHeight = value;
			}
		}
		
		[DispId(0x11)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double CorrEdge_SigmoidK {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_SigmoidK", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_SigmoidK;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_SigmoidK", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_SigmoidK = value;
			}
		}
		
		[DispId(0x12)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double CorrEdge_VarThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_VarThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_VarThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_VarThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_VarThresh = value;
			}
		}
		
		[DispId(0x1a)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CorrEdge_EdgeThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_EdgeThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_EdgeThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_EdgeThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_EdgeThresh = value;
			}
		}
		
		[DispId(0x1b)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int Sobel_EdgeThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("Sobel_EdgeThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.Sobel_EdgeThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("Sobel_EdgeThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.Sobel_EdgeThresh = value;
			}
		}
		
		[DispId(0x1c)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int RefineScoreThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("RefineScoreThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.RefineScoreThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("RefineScoreThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.RefineScoreThresh = value;
			}
		}
		
		[DispId(0x1d)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AreaScoreThresh {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreThresh", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreThresh;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreThresh", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreThresh = value;
			}
		}
		
		[DispId(0x1e)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double AreaScoreNoiseWeight {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreNoiseWeight", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreNoiseWeight;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreNoiseWeight", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreNoiseWeight = value;
			}
		}
		
		[DispId(0x1f)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int Sobel_NmsLength {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("Sobel_NmsLength", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.Sobel_NmsLength;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("Sobel_NmsLength", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.Sobel_NmsLength = value;
			}
		}
		
		[DispId(0x20)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double AreaScoreErrWideTx {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTx", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreErrWideTx;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTx", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreErrWideTx = value;
			}
		}
		
		[DispId(0x21)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double AreaScoreErrWideTy {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTy", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreErrWideTy;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTy", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreErrWideTy = value;
			}
		}
		
		[DispId(0x22)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double AreaScoreErrWideTq {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTq", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreErrWideTq;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTq", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreErrWideTq = value;
			}
		}
		
		[DispId(0x23)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual double AreaScoreErrWideTs {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTs", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreErrWideTs;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWideTs", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreErrWideTs = value;
			}
		}
		
		[DispId(0x24)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int CorrEdge_NmsLength {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_NmsLength", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.CorrEdge_NmsLength;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("CorrEdge_NmsLength", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.CorrEdge_NmsLength = value;
			}
		}
		
		[DispId(0x25)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int AreaScoreErrWide {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWide", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.AreaScoreErrWide;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("AreaScoreErrWide", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.AreaScoreErrWide = value;
			}
		}
		
		[DispId(0x26)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int RefineErrWide {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("RefineErrWide", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.RefineErrWide;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("RefineErrWide", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.RefineErrWide = value;
			}
		}
		
		[DispId(0x2a)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public virtual int ExecuteFlag {
			get { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ExecuteFlag", AxHost.ActiveXInvokeKind.PropertyGet);
				}
				
				return this.ocx.ExecuteFlag;
			}
			set { 
				if ((object)this.ocx == null) {
					throw new AxHost.InvalidActiveXStateException("ExecuteFlag", AxHost.ActiveXInvokeKind.PropertySet);
				}
				
				this.ocx.ExecuteFlag = value;
			}
		}

		/// <summary>
		/// nCount is filled by the COM call. When ocx is null, the exception is thrown before that
		/// call, so no count reaches the caller.
		/// </summary>
		public virtual void ExecuteAreaScore(out int nCount) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("ExecuteAreaScore", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.ExecuteAreaScore(out nCount);
		}
		
		/// <summary>
		/// Both arguments are typed object and passed as given, with no type check here. The method
		/// returns nothing, so any data it produces comes back only through the passed objects or
		/// the control's own state.
		/// </summary>
		public virtual void GetEdgeData(object pImage, object pIFvResultGroup) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetEdgeData", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.GetEdgeData(pImage, pIFvResultGroup);
		}
		
		/// <summary>
		/// errRep is an int filled by the control; its codes are defined there, not in this class.
		/// </summary>
		public virtual void GetErrReport(out int errRep) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetErrReport", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.GetErrReport(out errRep);
		}
		
		/// <summary>
		/// Also reached through the delegate registered in the constructor, so an about-box request
		/// made before ocx is attached throws the same exception.
		/// </summary>
		public virtual void AboutBox() {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("AboutBox", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.AboutBox();
		}
		
		/// <summary>
		/// Calls the control's own ShowPropertyPage method, not a Windows Forms property dialog.
		/// </summary>
		public virtual void ShowPropertyPage() {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("ShowPropertyPage", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.ShowPropertyPage();
		}
		
		public virtual void SetInspectArea(object pIData) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("SetInspectArea", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.SetInspectArea(pIData);
		}
		
		/// <summary>
		/// Returns nothing, so any area data comes back only through the pIData object the caller
		/// supplies. SetInspectArea above passes its object the same way.
		/// </summary>
		public virtual void GetInspectArea(object pIData) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetInspectArea", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.GetInspectArea(pIData);
		}
		
		/// <summary>
		/// The pattern object goes to the control as it is. This class records nothing about
		/// whether a pattern has been set before Execute.
		/// </summary>
		public virtual void SetPattern(object pIFvxPattern) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("SetPattern", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.SetPattern(pIFvxPattern);
		}
		
		/// <summary>
		/// nCount comes from the control. GetResult takes an index, and nothing on this side checks
		/// that index against this count.
		/// </summary>
		public virtual void Execute(object pIFvxImage, out int nCount) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("Execute", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.Execute(pIFvxImage, out nCount);
		}
		
		/// <summary>
		/// nIndexNo is forwarded unchecked, so negative or too-large indexes reach the control as
		/// they are. pIFvResult is caller-supplied, and nothing is returned.
		/// </summary>
		public virtual void GetResult(int nIndexNo, object pIFvResult) {
			if ((object)this.ocx == null) {
				throw new AxHost.InvalidActiveXStateException("GetResult", AxHost.ActiveXInvokeKind.MethodInvoke);
			}
			
			this.ocx.GetResult(nIndexNo, pIFvResult);
		}
		
		/// <summary>
		/// AxHost calls this to hook up events. The sink is built first because the
		/// ConnectionPointCookie constructor needs it, and the cookie then connects it to the
		/// _IFvxFPMEvents connection point of ocx. Any exception, including one from a null ocx, is
		/// caught. That leaves cookie unset while properties and methods keep working, since they
		/// use only ocx.
		/// </summary>
		protected override void CreateSink() {
			try {
				this.eventMulticaster = new AxFvxFPMEventMulticaster(this);
				this.cookie = new ConnectionPointCookie(this.ocx, this.eventMulticaster, typeof(FVXCOMFPMLib._IFvxFPMEvents));
			}
			catch (System.Exception ) {
			}
		}
		
		/// <summary>
		/// Undoes CreateSink through the saved cookie. When cookie is null, the call throws
		/// NullReferenceException, which the catch absorbs, so detaching never throws from here.
		/// </summary>
		protected override void DetachSink() {
			try {
				this.cookie.Disconnect();
			}
			catch (System.Exception ) {
			}
		}
		
		/// <summary>
		/// AxHost calls this once the COM object exists. GetOcx returns it, and the cast gives the
		/// typed interface every member uses. If the object does not implement IFvxFPM, the cast
		/// throws, the exception is caught, and ocx stays null, so the failure shows up later as
		/// InvalidActiveXStateException on first use.
		/// </summary>
		protected override void AttachInterfaces() {
			try {
				this.ocx = ((FVXCOMFPMLib.IFvxFPM)(this.GetOcx()));
			}
			catch (System.Exception ) {
			}
		}
	}
	
	/// <summary>
	/// ClassInterfaceType.None exposes no class interface to COM, so COM reaches this object only
	/// through the _IFvxFPMEvents interface it implements.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None)]
	public class AxFvxFPMEventMulticaster : FVXCOMFPMLib._IFvxFPMEvents {
		
		/// <summary>
		/// Back-reference to the hosting control, assigned once in the constructor.
		/// </summary>
		private AxFvxFPM parent;
		
		/// <summary>
		/// CreateSink builds one of these per call, passing the control itself as parent.
		/// </summary>
		public AxFvxFPMEventMulticaster(AxFvxFPM parent) {
			this.parent = parent;
		}
	}
}
