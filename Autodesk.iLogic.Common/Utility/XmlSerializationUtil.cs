using System;
using System.Diagnostics;
using System.IO;
using System.Threading;
using System.Xml.Serialization;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Reads and writes objects as XML files, retrying when a file is locked by another process.
    /// </summary>
    public static class XmlSerializationUtil
    {
        /// <summary>
        /// XML format errors are traced and rethrown; file errors such as a missing file pass
        /// through untouched.
        /// </summary>
        public static T RestoreFromFile<T>(string fileName, Type[] typesForXml) where T : new()
        {
            try
            {
                XmlSerializer deserializer = new XmlSerializer(typeof(T), typesForXml);
                using (StreamReader sr = new StreamReader(fileName))
                {
                    return (T)deserializer.Deserialize(sr);
                }
            }
            catch (InvalidOperationException e)
            {
                Trace.WriteLine("XML error: " + e.Message);
                throw;
            }
        }

        public static void WriteToFile<T>(T obj, Type[] typesForXml, string fileName) 
        {
            // Creates the target folder first; a bare file name has no directory part and is
            // written to the current folder.
            string directory = Path.GetDirectoryName(fileName);
            if (!String.IsNullOrEmpty(directory))
            {
                Directory.CreateDirectory(directory);
            }
            XmlSerializer serializer = new XmlSerializer(obj.GetType(), typesForXml);
            using (StreamWriter sw = new StreamWriter(fileName))
            {
                serializer.Serialize(sw, obj);
            }
        }

        /// <summary>
        /// Retries only sharing violations, sleeping sleepTime milliseconds between tries; the last
        /// attempt and any other IO error rethrow. With the defaults that is 10 tries and 18 ms of
        /// sleep at most.
        /// </summary>
        public static T RestoreFromFileWithRetry<T>(string fileName, Type[] typesForXml, int retryCount = 10, int sleepTime = 2) where T : new()
        {
            for (int attempt = 0; attempt < retryCount; ++attempt)
            {
                try
                {
                    return XmlSerializationUtil.RestoreFromFile<T>(fileName, typesForXml);
                }
                catch (IOException ex)
                {
                    if (XmlSerializationUtil.IsSharingViolation(ex) && (attempt != retryCount - 1))
                    {
                        /// If some other application has it open in a locking mode, try again later
                        /// and hope the user will have closed it in the mean time.
                    }
                    else
                    {
                        throw;
                    }
                }
                Thread.Sleep(sleepTime);
            }
            // Reached only when retryCount is 0 or less, since every try either returns or throws.
            throw new IOException();
        }

        public static void WriteToFileWithRetry<T>(T obj, Type[] typesForXml, string fileName, int retryCount = 10, int sleepTime = 2)
        {
            for (int attempt = 0; attempt < retryCount; ++attempt)
            {
                try
                {
                    XmlSerializationUtil.WriteToFile<T>(obj, typesForXml, fileName);
                    // Leaves on success; the sleep below runs only after a failure that will be
                    // retried.
                    break;
                }
                catch (IOException ex)
                {
                    if (XmlSerializationUtil.IsSharingViolation(ex) && (attempt != retryCount - 1))
                    {
                        /// If some other application has it open in a locking mode, try again later
                        /// and hope the user will have closed it in the mean time.
                    }
                    else
                    {
                        throw;
                    }
                }
                Thread.Sleep(sleepTime);
            }
        }

        public static void CopyFileWithRetry(string sourcePath, string destPath, int retryCount = 10, int sleepTime = 2)
        {
            for (int attempt = 0; attempt < retryCount; ++attempt)
            {
                try
                {
                    // Overwrites an existing destination file.
                    File.Copy(sourcePath, destPath, true);
                    break;
                }
                catch (IOException ex)
                {
                    if (XmlSerializationUtil.IsSharingViolation(ex) && (attempt != retryCount - 1))
                    {
                        /// If some other application has it open in a locking mode, try again later
                        /// and hope the user will have closed it in the mean time.
                    }
                    else
                    {
                        throw;
                    }
                }
                Thread.Sleep(sleepTime);
            }
        }

        public static bool IsSharingViolation(IOException e)
        {
            /// HResult can be found in the Windows System Error Codes document, see
            /// http://msdn.microsoft.com/en-us/library/windows/desktop/ms681382(v=vs.85).aspx

            return ((e.HResult & 0xFFFF) == 32);
        }
    }
}
