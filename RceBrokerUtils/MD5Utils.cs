using System;
using System.Security.Cryptography;
using System.Text;

namespace RceBrokerUtils
{
    internal static class MD5Utils
    {
        /// <summary>
        /// One shared MD5 instance is used for all calls, so each call locks it while hashing.
        /// </summary>
        static MD5 Md5 { get; } = MD5.Create();

        public static String Encode(string str)
        {
            if (str == null)
                throw new ArgumentNullException("str");

            // Hashing the UTF-16 bytes gives 32 upper-case hex digits.
            byte[] input = Encoding.Unicode.GetBytes(str);
            byte[] hash;
            lock (Md5)
                hash = Md5.ComputeHash(input);
            return BitConverter.ToString(hash).Replace("-", String.Empty);
        }
    }
}
