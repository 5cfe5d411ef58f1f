/*
 * TempFolder provides a uniquely named folder under the system temp path that is deleted, with its
 * contents, on Dispose. XmlStringSerializer converts objects to and from XML with XmlSerializer.
 * RceBroker combines them: a host step writes an XML result into a temp folder, and the result is
 * parsed before the folder is removed.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Text;
using System.Xml;
using System.Xml.Serialization;

namespace RceBrokerUtils
{
    class TempFolder : IDisposable
    {
        public string Location { get; private set; }

        public TempFolder(bool create)
        {
            // The "N" format gives 32 hex digits with no hyphens, which yields a fresh folder name
            // for each instance.
            var folderName = Guid.NewGuid().ToString("N");
            Location = Path.Combine(Path.GetTempPath(), folderName);
            if (create)
                Create();
        }

        public void Create()
        {
            Directory.CreateDirectory(Location);
        }

        /// <summary>
        /// Dispose(false) deletes nothing, so the folder is removed only by an explicit Dispose.
        /// </summary>
        ~TempFolder()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        #region IDisposable Support
        private bool _disposedValue = false;

        protected virtual void Dispose(bool disposing)
        {
            if (!_disposedValue)
            {
                if (disposing)
                {
                    // Delete errors, such as a file still held open, are swallowed so Dispose does
                    // not throw. In that case the folder may remain.
                    try
                    {
                        if ((Location != null) && (Directory.Exists(Location)))
                            Directory.Delete(Location, true);
                    }
                    catch
                    {
                    }
                }

                _disposedValue = true;
            }
        }
        #endregion
    }

    class XmlStringSerializer
    {
        public static void WriteToFile<T>(T t, string fileName)
        {
            var xml = ToXmlString<T>(t);
            // StringWriter produces a utf-16 XML declaration, and Encoding.Unicode writes UTF-16
            // to match it.
            File.WriteAllText(fileName, xml, Encoding.Unicode);
        }

        public static string ToXmlString<T>(T t)
        {
            var xmlSerializer = new XmlSerializer(typeof(T));
            var stringWriter = new StringWriter();

            xmlSerializer.Serialize(stringWriter, t);
            return stringWriter.ToString();
        }

        /// <summary>
        /// When ids are not 64-bit, each long is cast to int unchecked. For example, 4294967297
        /// becomes 1.
        /// </summary>
        public static string ToXmlString(bool isElementId64Bit, long[] longs)
        {
            if (isElementId64Bit)
                return ToXmlString(longs);

            return ToXmlString(Array.ConvertAll(longs, item => (int)item));
        }

        public static T FromXmlString<T>(string xmlString)
        {
		    var xmlSerializer = new XmlSerializer(typeof(T));
            var xmlTextReader = new XmlTextReader(new StringReader(xmlString));
            // A document containing a DTD makes parsing throw, and with no resolver no external
            // entities are fetched.
            xmlTextReader.DtdProcessing = DtdProcessing.Prohibit;
            xmlTextReader.XmlResolver = null;
            return  (T)xmlSerializer.Deserialize(xmlTextReader);
        }
    }
}
