/*
 * Declares a sink helper that holds only a connection cookie, and an event provider that stores a
 * COM object's connection point container. Init finds the connection point for a fixed interface
 * identifier and creates an empty helper list. The constructor must run before Init, because Init
 * reads the stored container.
 */
#pragma warning disable 1591

namespace Microsoft.Office.Interop.Outlook
{
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using System.Collections;
    /// <summary>
    /// Helper class for hooking up events.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden)]
    [ClassInterface(ClassInterfaceType.None)]
    public sealed class OlkFrameHeaderEvents_SinkHelper : OlkFrameHeaderEvents
    {
        /// <summary>
        /// Cookie for this helper's connection; it is 0 until set after advising.
        /// </summary>
        public int m_dwCookie;

        internal OlkFrameHeaderEvents_SinkHelper()
        {
            m_dwCookie = 0;
        }
    }

    internal sealed partial class OlkFrameHeaderEvents_EventProvider : OlkFrameHeaderEvents_Event, IDisposable
    {
        private IConnectionPointContainer m_ConnectionPointContainer;
        private ArrayList m_aEventSinkHelpers;
        /// <summary>
        /// Null until Init assigns the connection point found through the container.
        /// </summary>
        private IConnectionPoint m_ConnectionPoint;
        
        private void Init ()
        {
            IConnectionPoint pCP = null;


            // Interface identifier passed to FindConnectionPoint, which selects the connection
            // point for this event interface.
            Guid g = new Guid(new byte[] { 
                                                (byte)0x53,
                (byte)0x73,
                (byte)0x06,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0xC0,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x00,
                (byte)0x46
                                                }
                                                ); 
            this.m_ConnectionPointContainer.FindConnectionPoint (ref g, out pCP);
            this.m_ConnectionPoint = pCP;
            // The list is created in the same step as the connection point, so both are set
            // together.
            this.m_aEventSinkHelpers = new ArrayList();

        }
        
        /// <summary>
        /// Constructor for the OlkFrameHeaderEvents_EventProvider object
        /// </summary>
        /// <param name="RCWBeingConnected">RCW on which we are going to QI for IConnectionPointContainer</param>
        public OlkFrameHeaderEvents_EventProvider (Object RCWBeingConnected)
        {
            // The cast queries the wrapped COM object for the container interface and throws
            // InvalidCastException if it does not support it.
            m_ConnectionPointContainer = (IConnectionPointContainer)RCWBeingConnected;
        }

        public void Dispose() 
        {
            // Passes true to Dispose(bool), then suppresses finalization.
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}
#pragma warning restore 1591
