namespace TorroTix
{
    public class XMLTestData
    {
        /// <summary>
        /// Same report as the one built into EventXMLParser.Test; root, list and item names must
        /// match the XmlRoot, XmlArray and XmlArrayItem attributes on ZallenorInfo or
        /// deserialization yields no events. No TZ element is present, so Tzone comes out null.
        /// </summary>
        public const string XML = @"<?xml version=""1.0""?>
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



    }
}
