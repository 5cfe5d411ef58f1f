/*
 * Hashes data with the SHA-1 routines in SHA1Calculate. ComputeHash runs Reset, then Input over
 * the whole array, then Result. It returns the 20-byte digest, or null if a step fails or throws.
 * CalculateHash encodes text as UTF-8, hashes it, and writes each byte as two upper-case hex
 * digits, giving 40 characters. If hashing fails it returns "SHA1_error" instead.
 */
using System.Text;
using Autodesk.iLogic.Common.Utility;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// Computes the SHA-1 hash of data, and of text as an upper-case hexadecimal string.
    /// </summary>
    public static class SHA1HashFunction
    {
        public static string CalculateHash(string input)
        {
            // A null string throws here, outside ComputeHash's try block.
            byte[] data = Encoding.UTF8.GetBytes(input);
            byte[] hashCode = SHA1HashFunction.ComputeHash(data);
            if (hashCode != null)
            {
                StringBuilder sb = new StringBuilder(hashCode.Length * 2);
                foreach (byte b in hashCode)
                {
                    // "X2" pads to two digits, so byte 0x0A becomes "0A".
                    sb.Append(b.ToString("X2"));
                }
                return sb.ToString();
            }
            return "SHA1_error";
        }

        public static byte[] ComputeHash(byte[] input)
        {
            try
            {
                SHA1Context sha = new SHA1Context();
                SHA1Calculate.SHA1Reset(sha);
                // A null array throws on input.Length and is caught below, so the method returns
                // null.
                if (SHA_enum.shaSuccess == SHA1Calculate.SHA1Input(sha, input, (uint)input.Length))
                {
                    byte[] output = new byte[SHA1Context.SHA1HashSize];
                    if (SHA_enum.shaSuccess == SHA1Calculate.SHA1Result(sha, output))
                    {
                        return output;
                    }
                }
            }
            catch
            {
            }
            return null;
        }
    }
}
