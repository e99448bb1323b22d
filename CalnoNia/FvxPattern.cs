/*
 * Declares the COM interop types of the pattern object. The CoClass attribute lets code write new
 * FvxPattern() to create an FvxPatternClass and get one reference that offers both the
 * IFvxPattern4 members and the events. Each of the two dispatch event interfaces is joined by
 * ComEventInterface to an event provider class. Each provider's Cleanup holds a Monitor lock on
 * the provider while it unadvises every sink cookie from its connection point, and then drops both
 * fields, so a second call finds nothing to do.
 */
namespace CalnoNia
{
    using System.Runtime.InteropServices;
    using System.Threading;

    [ComImport, Guid("4CCAC8E4-710A-4D88-9920-402F22588434"), CoClass(typeof(FvxPatternClass))]
    public interface FvxPattern : IFvxPattern4, _IFvxPatternEvents_Event
    {
    }

    [ComImport, Guid("74CF8031-925C-11D5-8E38-00024404787B"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IFvxPatternEvents
    {
    }

    /// <summary>
    /// ComEventInterface makes subscriptions through this interface go to
    /// _IFvxPatternEvents_EventProvider, which is the class that holds the sink cookies released by
    /// Cleanup.
    /// </summary>
    [ComEventInterface(typeof(_IFvxPatternEvents), typeof(_IFvxPatternEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IFvxPatternEvents_Event
    {
    }

    [ComImport, Guid("20403622-926C-11D5-8E38-00024404787B"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable)]
    public interface _IPatternPropEvents
    {
    }

    [ComEventInterface(typeof(_IPatternPropEvents), typeof(_IPatternPropEvents_EventProvider)), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface _IPatternPropEvents_Event
    {
    }

    internal sealed partial class _IFvxPatternEvents_EventProvider
    {
        private void Cleanup()
        {
            // The lock on the provider itself stops two threads from interleaving the unadvise
            // loop and the clearing of the fields.
            Monitor.Enter(this);
            try
            {
                // A null connection point means the fields were already cleared, so the loop never
                // runs over a list that is now null.
                if (this.m_ConnectionPoint != null)
                {
                    foreach (_IFvxPatternEvents_SinkHelper sink in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    this.m_aEventSinkHelpers = null;
                    this.m_ConnectionPoint = null;
                }
            }
            finally
            {
                // If an Unadvise call throws, the lock is still released here, but both fields
                // keep their values because the clearing lines are skipped.
                Monitor.Exit(this);
            }
        }
    }

    internal sealed partial class _IPatternPropEvents_EventProvider
    {
        /// <summary>
        /// Works the same way as the Cleanup above, for the pattern-property events.
        /// </summary>
        private void Cleanup()
        {
            Monitor.Enter(this);
            try
            {
                if (this.m_ConnectionPoint != null)
                {
                    foreach (_IPatternPropEvents_SinkHelper sink in this.m_aEventSinkHelpers)
                    {
                        this.m_ConnectionPoint.Unadvise(sink.m_dwCookie);
                    }
                    this.m_aEventSinkHelpers = null;
                    this.m_ConnectionPoint = null;
                }
            }
            finally
            {
                Monitor.Exit(this);
            }
        }
    }
}
