/*
 * Holds what managed code needs to detach from the COM object's outgoing event interface through
 * connection points. The provider wraps the object's IConnectionPointContainer, and Init finds the
 * connection point by interface ID and creates the sink helper list. Cleanup unadvises each
 * helper's cookie and releases the point, called from Dispose or the finalizer.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Collections;

namespace RegisterControl
{
    #region EventProvider
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class __RegControl_SinkHelper : __RegControl
    {
        /// <summary>
        /// Starts at 0; Cleanup passes it to Unadvise.
        /// </summary>
        public int m_dwCookie;

        internal __RegControl_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }

    sealed internal class __RegControl_EventProvider : __RegControl_Event,IDisposable 
    {
        private void Init()
        {
            IConnectionPoint pIConnectionPoint = null;
            Guid g = new Guid(new byte[] { 0xae, 0x5c, 0x7a, 0x0c, 0xea, 0x70, 0x9b, 0x4f, 0x94, 0x32, 0x55, 0x43, 0x88, 0xe8, 0x9f, 0x21 });
            // FindConnectionPoint throws if the container has no point for this ID, so the list is
            // created only on success.
            m_ConnectionPointContainer.FindConnectionPoint(ref g, out pIConnectionPoint);
            m_ConnectionPoint = (IConnectionPoint)pIConnectionPoint;
            m_aEventSinkHelpers = new ArrayList();
        }

        public __RegControl_EventProvider(object container)
        {
            // The cast throws InvalidCastException if the object lacks IConnectionPointContainer.
            m_ConnectionPointContainer = (IConnectionPointContainer)container;
        }

        private IConnectionPointContainer m_ConnectionPointContainer = null;
        private ArrayList m_aEventSinkHelpers;
        private IConnectionPoint m_ConnectionPoint = null;

        // IDisposable Members
        ~__RegControl_EventProvider()
        {
            Cleanup();
        }

        private void Cleanup()
        {
            // Init sets this together with the sink list, so the check also guards the loop.
            // Nulling it afterwards makes later calls return early.
            if (m_ConnectionPoint == null)
                return;
            foreach (__RegControl_SinkHelper sink in m_aEventSinkHelpers)
                m_ConnectionPoint.Unadvise(sink.m_dwCookie);
            Marshal.ReleaseComObject(m_ConnectionPoint);
            m_ConnectionPoint = null;
        }

        public void Dispose()
        {
            Cleanup();
            GC.SuppressFinalize(this);
        }
    }
    #endregion
}
