/*
 * Holds one Jupiter satellite event as four plain strings: moon name, time text, type and
 * description. jovianSatelliteEvents produces these, and each value can be read or replaced
 * through its property.
 */
using EvroRio;

namespace ValviMex
{
    public class JupiterSatsEventList
    {
        private string _satelliteName;
        private string _eventDtm;
        private string _eventDescription;
        private string _eventType;

        public string satelliteName
        {
            get => _satelliteName;
            set => _satelliteName = value;
        }
        public string eventDtm
        {
            get => _eventDtm;
            set => _eventDtm = value;
        }
        public string eventDescription
        {
            get => _eventDescription;
            set => _eventDescription = value;
        }
        public string eventType
        {
            get => _eventType;
            set => _eventType = value;
        }

        //this is the constructor
        public JupiterSatsEventList(string pSatName, string pdtm, string pEventType, string pEventDescription)
        {
            // The constructor takes the event type third and the description fourth. Both are
            // strings, so swapping them at a call site still compiles and simply stores them in
            // the wrong properties.
            satelliteName = pSatName;
            eventDtm = pdtm;
            eventDescription = pEventDescription;
            eventType = pEventType;
        }
    }
}
