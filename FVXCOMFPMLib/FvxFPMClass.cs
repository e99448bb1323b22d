/*
 * Declares a COM class whose constructor makes the runtime create the native component named by
 * its Guid; it has no managed code. Every property and method is an extern stub that the runtime
 * forwards to that component. Callers set integer and double properties, pass COM objects to the
 * Set methods, then call Execute or ExecuteAreaScore, which report a count through an out
 * parameter. Results come back through objects the caller supplies to GetResult, GetInspectArea
 * and GetEdgeData. Events are wired through _IFvxFPMEvents_Event, which is declared in
 * ComSourceInterfaces.
 */
namespace FVXCOMFPMLib {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

/// <summary>
/// ComImport with this Guid makes `new FvxFPMClass()` ask COM for an instance with that class id.
/// The ComSourceInterfaces string is a list of event interface names ended by two nulls, with one
/// entry here.
/// </summary>
[ComImport,
 TypeLibType(TypeLibTypeFlags.FCanCreate),
 ClassInterface(ClassInterfaceType.None),
 ComSourceInterfaces("FVXCOMFPMLib._IFvxFPMEvents\0\0"),
 Guid("56010262-9B92-4D83-92BE-C197015158A9")]
public class FvxFPMClass : IFvxFPM, FvxFPM, _IFvxFPMEvents_Event {
  /// <summary>
  /// The DispId on the property and on both accessors must match IFvxFPM, because late-bound
  /// IDispatch callers find the member only by this number, so changing one side breaks those
  /// calls.
  /// </summary>
  [DispId(0x1)]
  public virtual extern int InpArea_SX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1)] set; }
  [DispId(0x2)]
  public virtual extern int InpArea_SY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2)] set; }
  [DispId(0x3)]
  public virtual extern int InpArea_EX { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x3)] set; }
  [DispId(0x4)]
  public virtual extern int InpArea_EY { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x4)] set; }
  [DispId(0x5)]
  public virtual extern int SearchNum { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x5)] set; }
  [DispId(0x6)]
  public virtual extern int AngleMin { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x6)] set; }
  [DispId(0x7)]
  public virtual extern int AngleMax { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x7)] set; }
  [DispId(0x8)]
  public virtual extern int ScaleMin { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x8)] set; }
  [DispId(0x9)]
  public virtual extern int ScaleMax { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x9)] set; }
  [DispId(0xa)]
  public virtual extern int CompRate { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xa)] set; }
  [DispId(0xb)]
  public virtual extern int ErrWide { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xb)] set; }
  [DispId(0xc)]
  public virtual extern int LowCompScoreThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xc)] set; }
  [DispId(0xd)]
  public virtual extern int HighCompScoreThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xd)] set; }
  [DispId(0xe)]
  public virtual extern int SelectFilter { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xe)] set; }
  [DispId(0xf)]
  public virtual extern int CorrEdge_RegionWidth { [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0xf)] set; }
  [DispId(0x10)]
  public virtual extern int CorrEdge_RegionHeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x10)] set; }
  [DispId(0x11)]
  public virtual extern double CorrEdge_SigmoidK { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x11)] set; }
  [DispId(0x12)]
  public virtual extern double CorrEdge_VarThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x12)] set; }
  /// <summary>
  /// The ids jump from 0x12 to 0x1a because 0x13 to 0x17 and 0x19 belong to the methods below, and
  /// an id may name only one member.
  /// </summary>
  [DispId(0x1a)]
  public virtual extern int CorrEdge_EdgeThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1a)] set; }
  [DispId(0x1b)]
  public virtual extern int Sobel_EdgeThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1b)] set; }
  [DispId(0x1c)]
  public virtual extern int RefineScoreThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1c)] set; }
  [DispId(0x1d)]
  public virtual extern int AreaScoreThresh { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1d)] set; }
  [DispId(0x1e)]
  public virtual extern double AreaScoreNoiseWeight { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1e)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1e)] set; }
  [DispId(0x1f)]
  public virtual extern int Sobel_NmsLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x1f)] set; }
  [DispId(0x20)]
  public virtual extern double AreaScoreErrWideTx { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x20)] set; }
  [DispId(0x21)]
  public virtual extern double AreaScoreErrWideTy { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x21)] set; }
  [DispId(0x22)]
  public virtual extern double AreaScoreErrWideTq { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x22)] set; }
  [DispId(0x23)]
  public virtual extern double AreaScoreErrWideTs { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x23)] set; }
  [DispId(0x24)]
  public virtual extern int CorrEdge_NmsLength { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x24)] set; }
  [DispId(0x25)]
  public virtual extern int AreaScoreErrWide { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x25)] set; }
  [DispId(0x26)]
  public virtual extern int RefineErrWide { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x26)] set; }
  [DispId(0x2a)]
  public virtual extern int ExecuteFlag { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(0x2a)] set; }
  /// <summary>
  /// extern with InternalCall means there is no managed body. The runtime sends each call to the
  /// COM object, and a failing HRESULT comes back as an exception.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
  public virtual extern void ShowPropertyPage();
  /// <summary>
  /// 20 is decimal, so it equals 0x14 and sits between ShowPropertyPage at 0x13 and GetInspectArea
  /// at 0x15.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
  public virtual extern void SetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  /// <summary>
  /// The parameter is marshalled in only and nothing is returned, so anything this produces must be
  /// read from the object the caller passed.
  /// </summary>
  [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void SetPattern([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxPattern);
  /// <summary>
  /// nCount is written by the component. The caller passes no count in.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
  public virtual extern void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, out int nCount);
  /// <summary>
  /// nIndexNo selects the entry, and the data is delivered into pIFvResult, which the caller
  /// creates and passes in.
  /// </summary>
  [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
  public virtual extern void ExecuteAreaScore(out int nCount);
  /// <summary>
  /// 40 is decimal, so it equals 0x28 and sits between ExecuteAreaScore at 0x27 and GetErrReport at
  /// 0x29.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
  public virtual extern void GetEdgeData([In, MarshalAs(UnmanagedType.IUnknown)] object pImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResultGroup);
  [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetErrReport(out int ErrRep);
  [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void AboutBox();
}
}
