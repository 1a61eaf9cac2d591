using System;
using System.Text;
using System.IO;

namespace MivoTix
{
    /// <summary>
    /// Diese Klasse beinhaltet eine Methode um einen String in eine MemoryStream umzuwandeln 
    /// und die Methode um einen MemoryStreamIo in einen String umzuwandeln 
    /// </summary>
    public class Xml
    {
        public Int32 Test;
        /// <summary>
        /// mit dieser Funktion wird aus einem String ein MyMemoryStreamIo 
        /// mit der XML struktur hergestellt der im Datentyp auf dem .NET Framework
        /// verarbeitet werden kann. ist der String Leer dann wird auch der MyMemoryStreamIo Leer
        /// </summary>
        /// <param name="XmlData">ist der Ablieferwert einer XML</param>
        /// <returns></returns>
        public MemoryStream StringToMemoryStream(string XmlData)
        {
            MemoryStream objMemoryStreamIo = new MemoryStream();
            if (XmlData != null)
            {
                // ASCIIEncoding.UTF8 is the inherited Encoding.UTF8, so this writes UTF-8 without
                // a byte order mark; "ä" becomes two bytes.
                Byte[] objByte = ASCIIEncoding.UTF8.GetBytes(XmlData);
                objMemoryStreamIo.Write(objByte, 0, objByte.Length);
                // Rewound so readers start at the first byte. Null input leaves an empty stream at
                // position 0.
                objMemoryStreamIo.Position = 0;
            }
            return objMemoryStreamIo;
        }

        /// <summary>
        /// die Funktion wandelt eine Memorystream  in einen String um von auf dem .NET Framework 
        /// in eine darstellbare Byte byte UniCode Codierung um
        /// </summary>
        /// <param name="IoStream">Der Array von Bytes wird in den Memorystreamobjekt geschrieben von XML.</param>
        /// <returns>die Darstellbare XML von Byteindex 0 bis zu ende des MemoryStreams</returns>
        public string MemoryStreamToString(MemoryStream IoStream)
        {
            // Reads from the current position to the end, so a stream that was not rewound yields
            // only the remainder.
            return new StreamReader(IoStream).ReadToEnd();
        }
    }
}
