// Framework stand-in: the events the core sends to the suite's other running programs
// (RalleRix.CInterProcessEvents); here the programs of this process receive them as .NET events.
using System;

namespace Tordezo.Stubs.Framework
{
    public class CInterProcessEventsClass : RalleRix.CInterProcessEvents
    {
        /// <summary>Raised with the key (LCID and add-on id) of a language add-on that changed.</summary>
        public static event Action<string> SXLUpdated;

        public void RaiseSXLUpdatedEvent(string Key)
        {
            Action<string> handler = SXLUpdated;
            if (handler != null)
                handler(Key);
        }
    }
}
