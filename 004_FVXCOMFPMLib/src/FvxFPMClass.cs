namespace FVXCOMFPMLib {
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

[ComImport,
 TypeLibType(TypeLibTypeFlags.FCanCreate),
 ClassInterface(ClassInterfaceType.None),
 ComSourceInterfaces("FVXCOMFPMLib._IFvxFPMEvents\0\0"),
 Guid("56010262-9B92-4D83-92BE-C197015158A9")]
public class FvxFPMClass : IFvxFPM, FvxFPM, _IFvxFPMEvents_Event {
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x13)]
  public virtual extern void ShowPropertyPage();
  [MethodImpl(MethodImplOptions.InternalCall), DispId(20)]
  public virtual extern void SetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x15), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetInspectArea([In, MarshalAs(UnmanagedType.IUnknown)] object pIData);
  [DispId(0x16), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void SetPattern([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxPattern);
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x17)]
  public virtual extern void Execute([In, MarshalAs(UnmanagedType.IUnknown)] object pIFvxImage, out int nCount);
  [DispId(0x19), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetResult([In] int nIndexNo, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResult);
  [MethodImpl(MethodImplOptions.InternalCall), DispId(0x27)]
  public virtual extern void ExecuteAreaScore(out int nCount);
  [MethodImpl(MethodImplOptions.InternalCall), DispId(40)]
  public virtual extern void GetEdgeData([In, MarshalAs(UnmanagedType.IUnknown)] object pImage, [In, MarshalAs(UnmanagedType.IUnknown)] object pIFvResultGroup);
  [DispId(0x29), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void GetErrReport(out int ErrRep);
  [DispId(-552), MethodImpl(MethodImplOptions.InternalCall)]
  public virtual extern void AboutBox();
}
}
