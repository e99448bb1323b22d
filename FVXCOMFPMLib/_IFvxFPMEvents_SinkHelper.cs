/*
 * Event sink object for _IFvxFPMEvents; m_dwCookie starts at 0, and only this assembly can
 * construct it.
 */
namespace FVXCOMFPMLib {
using System.Runtime.InteropServices;

[ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FHidden)]
public sealed class _IFvxFPMEvents_SinkHelper : _IFvxFPMEvents {
  public int m_dwCookie;
  internal _IFvxFPMEvents_SinkHelper() {
    m_dwCookie = 0;
  }
}
}
