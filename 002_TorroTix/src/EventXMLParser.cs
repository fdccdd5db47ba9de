/*
 * Turns an XML event report into an array of Event objects with XmlSerializer. EventDeserialiser
 * encodes the string as UTF-8 in a memory stream, reads it as a ZallenorInfo root, logs the Ver
 * attribute and hands back the Events array through its out parameter. Test runs the same steps on
 * a built-in two-event report and prints each entry. The nested types carry the element mapping:
 * ZallenorInfo is the root and the list, Event holds one field per child element, and
 * ZallenorEvent is the type each list item becomes.
 */
using System;
using System.Xml;
using System.Xml.Serialization;
using System.IO;
using System.Text;

namespace TorroTix
{
    public class EventXMLParser
    {
        /// <summary>
        /// The input must be well-formed and rooted at MirobexInfo, or Deserialize throws
        /// InvalidOperationException and Ev is never assigned; a null EvXml fails earlier in
        /// GetBytes with ArgumentNullException.
        /// </summary>
        public void EventDeserialiser(string EvXml, out Event[] Ev)
        {

            // The string is turned into UTF-8 bytes because XmlSerializer reads a stream here; the
            // XML declaration names no encoding, so the reader takes the bytes as UTF-8.
            Stream stream = new MemoryStream(Encoding.UTF8.GetBytes(EvXml));
            // A new serializer is built for every call.
            XmlSerializer szer = new XmlSerializer(typeof(ZallenorInfo));
            var data = (ZallenorInfo)szer.Deserialize(stream);
            Console.WriteLine("Receive Version={0}", data.Ver);
            // Null when the MirobexEvents element is absent; empty when it has no children.
            Ev = data.Events;

        }

        public void Test()
        {
            var XML = @"<?xml version=""1.0""?>
                <MirobexInfo  Ver=""1.0""  >
                    <MirobexEvents  >
                        <MirobexEvent>
                            <SerialNo>154</SerialNo>
                            <Type>Information</Type>
                            <DateTime>03:02:43 05-08-2015</DateTime>
                            <Source>SDI2</Source>
                            <EvText>Test example4</EvText>
                        </MirobexEvent>
                        <MirobexEvent>
                            <SerialNo>174</SerialNo>
                            <Type>Information</Type>
                            <DateTime>03:02:43 05-08-2015</DateTime>
                            <Source>SDI3</Source>
                            <EvText>Test example2</EvText>
                        </MirobexEvent>
                    </MirobexEvents>
                </MirobexInfo>";

            Stream stream = new MemoryStream(Encoding.UTF8.GetBytes(XML));
            XmlSerializer szer = new XmlSerializer(typeof(ZallenorInfo));
            var data = (ZallenorInfo)szer.Deserialize(stream);
            Console.WriteLine("Version={0}", data.Ver);
            // The built-in report holds two MirobexEvent items, so the loop prints two lines after
            // the version.
            foreach (Event p in data.Events)
            {
                // Prints "ZallenorEvent: Test example4" and so on, showing the item mapping took
                // effect.
                Console.WriteLine("{0}: {1}", p.GetType().Name, p.EvText);
            }

        }

        [XmlRoot(ElementName = "MirobexInfo")]
        public class ZallenorInfo
        {
            [XmlAttribute("Ver")]
            public string Ver { get; set; }

            /// <summary>
            /// XmlArrayItem maps every MirobexEvent element to ZallenorEvent, so each array entry
            /// is that subclass even though the property is typed Event.
            /// </summary>
            [XmlArray("MirobexEvents")]
            [XmlArrayItem("MirobexEvent", typeof(ZallenorEvent))]
            public Event[] Events { get; set; }
        }

        /// <summary>
        /// XmlInclude registers the derived ZallenorEvent with the serializer so Event-typed
        /// members can hold it.
        /// </summary>
        [XmlInclude(typeof(ZallenorEvent))]
        public class Event
        {
            [XmlElement("SerialNo")]
            public string SerialNo { get; set; }

            [XmlElement("Type")]
            public string EvType { get; set; }

            [XmlElement("DateTime")]
            public string EvDateTime { get; set; }

            /// <summary>
            /// TZ is optional in the report; when the element is absent Tzone stays null.
            /// </summary>
            [XmlElement("TZ")]
            public string Tzone { get; set; }

            [XmlElement("Source")]
            public string EvSource { get; set; }

            [XmlElement("EvText")]
            public string EvText { get; set; }
            
        }

        /// <summary>
        /// Adds no members; it exists only as the concrete type that XmlArrayItem creates for each
        /// list entry.
        /// </summary>
        public class ZallenorEvent : Event
        {
        }

    }
}
