/*
 * Wraps GZip compression and decompression of byte arrays, Base64 conversion, and extraction of
 * one named entry from a ZIP archive. All of this runs in memory except the ZIP step.
 */
using System;
using System.IO;
using System.IO.Compression;
using System.Linq;
using System.Text;

namespace RceBrokerUtils
{
    public static class CompressionUtils
    {
        public static byte[] Compress(byte[] bytes)
        {
            if (bytes == null)
                throw new ArgumentNullException("bytes");

            // The compressor must be disposed before ToArray so that its final block and footer
            // reach the output. ToArray still works after the GZip stream has closed the
            // MemoryStream.
            using (var input = new MemoryStream(bytes))
            {
                using (var output = new MemoryStream())
                {
                    using (var compressor = new GZipStream(output, CompressionMode.Compress))
                    {
                        CopyStream(input, compressor);
                    }
                    return output.ToArray();
                }
            }
        }

        public static byte[] UnCompress(byte[] bytes)
        {
            if (bytes == null)
                throw new ArgumentNullException("bytes");

            using (var input = new MemoryStream(bytes))
            {
                using (var output = new MemoryStream())
                {
                    // The GZip stream throws if the input bytes are not valid GZip data.
                    using (var decompressor = new GZipStream(input, CompressionMode.Decompress))
                    {
                        CopyStream(decompressor, output);
                    }
                    return output.ToArray();
                }
            }
        }

        /// <summary>
        /// Yields the ASCII bytes of the Base64 text, with no line breaks. To reverse this, turn
        /// those bytes back into a string for FromBase64Bytes.
        /// </summary>
        public static byte[] ToBase64Bytes(byte[] bytes)
        {
            if (bytes == null)
                throw new ArgumentNullException("bytes");

            var base64 = Convert.ToBase64String(bytes, Base64FormattingOptions.None);
            return Encoding.ASCII.GetBytes(base64.ToCharArray());
        }

        public static byte[] FromBase64Bytes(string chars)
        {
            if (chars == null)
                throw new ArgumentNullException("chars");

            return Convert.FromBase64String(chars);
        }

        /// <summary>
        /// Copies in 2048-byte chunks until Read returns 0, so partial reads are handled.
        /// </summary>
        private static void CopyStream(Stream src, Stream dst)
        {
            byte[] buffer = new byte[2048];
            int bytesRead;

            while ((bytesRead = src.Read(buffer, 0, buffer.Length)) != 0)
            {
                dst.Write(buffer, 0, bytesRead);
            }
        }

        /// <summary>
        /// Blank arguments raise ArgumentNullException. The first entry whose file name matches,
        /// ignoring folders and case, is written, and ExtractToFile fails if the target already
        /// exists. When nothing matches, the method returns without writing anything.
        /// </summary>
        public static void ExtractEntry(string zipArchive, string entryName, string fileToWrite)
        {
            if (string.IsNullOrWhiteSpace(zipArchive))
                throw new ArgumentNullException("zipArchive");
            if (!File.Exists(zipArchive))
                throw new FileNotFoundException("Cannot find file", zipArchive);
            if (string.IsNullOrWhiteSpace(entryName))
                throw new ArgumentNullException("entryName");
            if (string.IsNullOrWhiteSpace(fileToWrite))
                throw new ArgumentNullException("fileToWrite");

            using (var arch = ZipFile.OpenRead(zipArchive))
            {
                foreach (var entry in arch.Entries)
                {
                    if (entry.Name.Equals(entryName, StringComparison.OrdinalIgnoreCase))
                    {
                        entry.ExtractToFile(fileToWrite);
                        return;
                    }
                }
            }
        }
    }
}
