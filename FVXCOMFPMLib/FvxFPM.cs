/*
 * Lets new FvxFPM() create an FvxFPMClass that offers IFvxFPM and its events.
 */
namespace FVXCOMFPMLib {
using System.Runtime.InteropServices;

[ComImport, Guid("A2EF28AB-31D0-45F6-84A2-F4CBA3B6CAA6"), CoClass(typeof(FvxFPMClass))]
public interface FvxFPM : IFvxFPM, _IFvxFPMEvents_Event {
}
}
