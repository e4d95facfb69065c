using System;
using System.IO;
using System.Text;

namespace DMPLibrary.Tools
{
    /// <summary>
    /// Reading and writing whole streams and files.
    /// </summary>
    public static class StreamUtil
    {
        /// <summary>
        /// All the bytes of the stream from its current position (the stream must be seekable).
        /// </summary>
        public static byte[] GetBytesFromStream(Stream ms)
        {
            byte[] buffer = new byte[ms.Length - ms.Position];
            int offset = 0;
            while (offset < buffer.Length)
            {
                int lus = ms.Read(buffer, offset, buffer.Length - offset);
                if (lus == 0)
                    break;
                offset += lus;
            }
            return buffer;
        }

        /// <summary>
        /// The text of the stream. A byte-order mark picks the encoding; without one the text is
        /// read as UTF-8 when utf8ParDefaut is set, else as ISO-8859-1 (Latin-1) as the older files
        /// and lab results are written.
        /// </summary>
        public static string GetStandardStringFromStream(Stream s, bool utf8ParDefaut)
        {
            byte[] bytes = GetBytesFromStream(s);
            if (bytes.Length >= 3 && bytes[0] == 0xef && bytes[1] == 0xbb && bytes[2] == 0xbf)
                return Encoding.UTF8.GetString(bytes, 3, bytes.Length - 3);
            if (bytes.Length >= 2 && bytes[0] == 0xff && bytes[1] == 0xfe)
                return Encoding.Unicode.GetString(bytes, 2, bytes.Length - 2);
            if (bytes.Length >= 2 && bytes[0] == 0xfe && bytes[1] == 0xff)
                return Encoding.BigEndianUnicode.GetString(bytes, 2, bytes.Length - 2);
            if (utf8ParDefaut)
                return Encoding.UTF8.GetString(bytes);
            return Encoding.GetEncoding("iso-8859-1").GetString(bytes);
        }

        /// <summary>
        /// Writes data to filePath, replacing any existing file.
        /// </summary>
        public static void ExporterDataDansFichier(byte[] data, string filePath)
        {
            using (FileStream fs = new FileStream(filePath, FileMode.Create))
            {
                fs.Write(data, 0, data.Length);
            }
        }

        /// <summary>
        /// Copies the rest of input into output.
        /// </summary>
        public static void CopyTo(Stream input, Stream output)
        {
            byte[] buffer = new byte[16384];
            int lus;
            while ((lus = input.Read(buffer, 0, buffer.Length)) > 0)
                output.Write(buffer, 0, lus);
        }
    }
}
