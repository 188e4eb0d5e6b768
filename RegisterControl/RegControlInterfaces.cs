using System.Runtime.InteropServices;

namespace RegisterControl
{
    /// <summary>
    /// The coclass interface: the default interface _RegControl together with the event interface.
    /// </summary>
    [ComImport, Guid("5355DB3C-0442-4764-B768-61930C3E9F9C"), CoClass(typeof(RegControlClass))]
    public interface RegControl : _RegControl, __RegControl_Event
    {
    }

    /// <summary>
    /// The source interface of the control. The type library declares no events on it.
    /// </summary>
    [ComImport, Guid("0C7A5CAE-70EA-4F9B-9432-554388E89F21"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(4240)]
    public interface __RegControl
    {
    }

    /// <summary>
    /// The managed event interface over __RegControl; its provider connects the sinks.
    /// </summary>
    [ComEventInterface(typeof(__RegControl), typeof(__RegControl_EventProvider)), TypeLibType(16)]
    public interface __RegControl_Event
    {
    }
}
