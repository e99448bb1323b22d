namespace FVXCOMFPMLib {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

[ComImport, Guid("A2EF28AB-31D0-45F6-84A2-F4CBA3B6CAA6"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
public interface IFvxFPM {
  [DispId(0x13), MethodImpl(MethodImplOptions.InternalCall)]
  void ShowPropertyPage();
  [DispId(20), MethodImpl(MethodImplOptions.InternalCall)]
  void SetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
  void GetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
  void SetPattern([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxPattern);
  [DispId(0x17), MethodImpl(MethodImplOptions.InternalCall)]
  void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, out int nCount);
  [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
  void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);
  [DispId(0x27), MethodImpl(MethodImplOptions.InternalCall)]
  void ExecuteAreaScore(out int nCount);
  [DispId(40), MethodImpl(MethodImplOptions.InternalCall)]
  void GetEdgeData([In, MarshalAs(UnmanagedType.IUnknown)] object pImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResultGroup);
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x29)]
  void GetErrReport(out int ErrRep);
  [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
  void AboutBox();
}
}
