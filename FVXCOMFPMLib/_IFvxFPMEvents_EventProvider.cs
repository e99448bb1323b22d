namespace FVXCOMFPMLib {
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

internal sealed partial class _IFvxFPMEvents_EventProvider : _IFvxFPMEvents_Event, IDisposable {
  private IConnectionPointContainer m_ConnectionPointContainer;
  private ArrayList m_aEventSinkHelpers;
  private IConnectionPoint m_ConnectionPoint;
  private void Init() {
    IConnectionPoint tempConnectionPoint = null;
    Guid tmp = new Guid(new byte[] {
      (byte)0x68, (byte)0x49, (byte)0x20, (byte)0x0C, (byte)0xF4, (byte)0x4C,
      (byte)0xF5, (byte)0x46, (byte)0x88, (byte)0x0C, (byte)0x85,
      (byte)0xD0, (byte)0xE2, (byte)0x02, (byte)0x95, (byte)0xB0 });

    m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out tempConnectionPoint);
    m_ConnectionPoint = tempConnectionPoint;
    m_aEventSinkHelpers = new ArrayList();
  }
  public _IFvxFPMEvents_EventProvider(Object container) {
    m_ConnectionPointContainer = (IConnectionPointContainer)container;
  }
  public void Dispose() {
    Cleanup();
    GC.SuppressFinalize(this);
  }
}
}
