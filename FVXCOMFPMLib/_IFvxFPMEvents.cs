/*
 * Declares the FPM dispatch event interface and joins it to its event provider. The provider's
 * Cleanup holds a lock on itself while it unadvises every sink cookie, then drops the sink list
 * and the connection point.
 */
namespace FVXCOMFPMLib {
using System;
using System.Runtime.InteropServices;
using System.Threading;

[ComImport, Guid("0C204968-4CF4-46F5-880C-85D0E20295B0"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
public interface _IFvxFPMEvents {
}

[ComEventInterface(typeof(_IFvxFPMEvents), typeof(_IFvxFPMEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
public interface _IFvxFPMEvents_Event {
}

internal sealed partial class _IFvxFPMEvents_EventProvider {
  private void Cleanup() {
    Monitor.Enter(this);
    try {
      // Once a call has cleared the connection point, any later call skips the loop and returns.
      if (m_ConnectionPoint != null) {
        foreach (_IFvxFPMEvents_SinkHelper sink in m_aEventSinkHelpers) {
          m_ConnectionPoint.Unadvise(sink.m_dwCookie);
        }
        m_aEventSinkHelpers = null;
        m_ConnectionPoint = null;
      }
    } finally {
      Monitor.Exit(this);
    }
  }
}
}
