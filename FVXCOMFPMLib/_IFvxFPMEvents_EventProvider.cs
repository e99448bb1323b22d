/*
 * Connects managed event handlers to the component's connection point. The constructor only stores
 * the container. Init looks up the connection point for _IFvxFPMEvents and must run before either
 * field it sets is used.
 */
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
    // A local copy is needed because FindConnectionPoint takes the Guid by ref, and a property
    // cannot be passed that way.
    Guid tmp = typeof(_IFvxFPMEvents).GUID;

    m_ConnectionPointContainer.FindConnectionPoint(ref tmp, out tempConnectionPoint);
    m_ConnectionPoint = tempConnectionPoint;
    m_aEventSinkHelpers = new ArrayList();
  }
  public _IFvxFPMEvents_EventProvider(Object container) {
    // The cast throws if the object passed is not a connection point container.
    m_ConnectionPointContainer = (IConnectionPointContainer)container;
  }
  public void Dispose() {
    Cleanup();
    GC.SuppressFinalize(this);
  }
}
}
