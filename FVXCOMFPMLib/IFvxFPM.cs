/*
 * Defines the COM interface, identified by its Guid, that FvxFPMClass implements. It lists the
 * same properties and methods with the same dispatch ids, so a caller can use either the interface
 * or the class. Because the interface is dual, calls can go through its vtable or through
 * IDispatch by id.
 */
namespace FVXCOMFPMLib {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

/// <summary>
/// A ComImport interface without an InterfaceType attribute is treated as dual, so its vtable slots
/// follow the IDispatch methods in declaration order. Each property takes a getter slot and then a
/// setter slot. Reordering, inserting or removing members shifts every later slot and breaks calls
/// to the native object.
/// </summary>
[ComImport, Guid("A2EF28AB-31D0-45F6-84A2-F4CBA3B6CAA6"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IFvxFPM {
  /// <summary>
  /// Each id here must equal the one on the same member in FvxFPMClass. Late binding uses the
  /// number, and early binding uses the position.
  /// </summary>
  [DispId(0x1)]
  int InpArea_SX { [DispId(0x1)] get; [DispId(0x1)] set; }
  [DispId(0x2)]
  int InpArea_SY { [DispId(0x2)] get; [DispId(0x2)] set; }
  [DispId(0x3)]
  int InpArea_EX { [DispId(0x3)] get; [DispId(0x3)] set; }
  [DispId(0x4)]
  int InpArea_EY { [DispId(0x4)] get; [DispId(0x4)] set; }
  [DispId(0x5)]
  int SearchNum { [DispId(0x5)] get; [DispId(0x5)] set; }
  [DispId(0x6)]
  int AngleMin { [DispId(0x6)] get; [DispId(0x6)] set; }
  [DispId(0x7)]
  int AngleMax { [DispId(0x7)] get; [DispId(0x7)] set; }
  [DispId(0x8)]
  int ScaleMin { [DispId(0x8)] get; [DispId(0x8)] set; }
  [DispId(0x9)]
  int ScaleMax { [DispId(0x9)] get; [DispId(0x9)] set; }
  [DispId(0xa)]
  int CompRate { [DispId(0xa)] get; [DispId(0xa)] set; }
  [DispId(0xb)]
  int ErrWide { [DispId(0xb)] get; [DispId(0xb)] set; }
  [DispId(0xc)]
  int LowCompScoreThresh { [DispId(0xc)] get; [DispId(0xc)] set; }
  [DispId(0xd)]
  int HighCompScoreThresh { [DispId(0xd)] get; [DispId(0xd)] set; }
  [DispId(0xe)]
  int SelectFilter { [DispId(0xe)] get; [DispId(0xe)] set; }
  [DispId(0xf)]
  int CorrEdge_RegionWidth { [DispId(0xf)] get; [DispId(0xf)] set; }
  [DispId(0x10)]
  int CorrEdge_RegionHeight { [DispId(0x10)] get; [DispId(0x10)] set; }
  [DispId(0x11)]
  double CorrEdge_SigmoidK { [DispId(0x11)] get; [DispId(0x11)] set; }
  [DispId(0x12)]
  double CorrEdge_VarThresh { [DispId(0x12)] get; [DispId(0x12)] set; }
  [DispId(0x1a)]
  int CorrEdge_EdgeThresh { [DispId(0x1a)] get; [DispId(0x1a)] set; }
  [DispId(0x1b)]
  int Sobel_EdgeThresh { [DispId(0x1b)] get; [DispId(0x1b)] set; }
  [DispId(0x1c)]
  int RefineScoreThresh { [DispId(0x1c)] get; [DispId(0x1c)] set; }
  [DispId(0x1d)]
  int AreaScoreThresh { [DispId(0x1d)] get; [DispId(0x1d)] set; }
  [DispId(0x1e)]
  double AreaScoreNoiseWeight { [DispId(0x1e)] get; [DispId(0x1e)] set; }
  [DispId(0x1f)]
  int Sobel_NmsLength { [DispId(0x1f)] get; [DispId(0x1f)] set; }
  [DispId(0x20)]
  double AreaScoreErrWideTx { [DispId(0x20)] get; [DispId(0x20)] set; }
  [DispId(0x21)]
  double AreaScoreErrWideTy { [DispId(0x21)] get; [DispId(0x21)] set; }
  [DispId(0x22)]
  double AreaScoreErrWideTq { [DispId(0x22)] get; [DispId(0x22)] set; }
  [DispId(0x23)]
  double AreaScoreErrWideTs { [DispId(0x23)] get; [DispId(0x23)] set; }
  [DispId(0x24)]
  int CorrEdge_NmsLength { [DispId(0x24)] get; [DispId(0x24)] set; }
  [DispId(0x25)]
  int AreaScoreErrWide { [DispId(0x25)] get; [DispId(0x25)] set; }
  [DispId(0x26)]
  int RefineErrWide { [DispId(0x26)] get; [DispId(0x26)] set; }
  [DispId(0x2a)]
  int ExecuteFlag { [DispId(0x2a)] get; [DispId(0x2a)] set; }
  [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
  void ShowPropertyPage();
  /// <summary>
  /// 20 is decimal for 0x14, which places it between 0x13 and 0x15.
  /// </summary>
  [DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
  void SetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
  void GetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
  void SetPattern([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxPattern);
  /// <summary>
  /// The image goes in as an IUnknown pointer, and the count is returned only through nCount.
  /// </summary>
  [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
  void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, out int nCount);
  [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
  void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);
  [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
  void ExecuteAreaScore(out int nCount);
  [DispId(40), MethodImpl(MethodImplOptions.InternalCall)]
  void GetEdgeData([In, MarshalAs(UnmanagedType.IUnknown)] object pImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResultGroup);
  /// <summary>
  /// ErrRep is filled by the component. The method has no return value of its own.
  /// </summary>
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
  void GetErrReport(out int ErrRep);
  [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
  void AboutBox();
}
}
