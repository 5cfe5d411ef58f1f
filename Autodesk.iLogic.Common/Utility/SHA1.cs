using System;

namespace Autodesk.iLogic.Common.Utility
{
    /// <summary>
    /// State for one SHA-1 computation: five 32-bit chaining words, a 64-bit bit count split into
    /// Low and High, and the current 64-byte block. SHA1Reset must run before the first input,
    /// since the constructor leaves the chaining words at zero.
    /// </summary>
    internal class SHA1Context
    {
        internal const int SHA1HashSize = 20; // in bytes

        internal uint[] Intermediate_Hash; // Message Digest

        internal uint Length_Low;            // Message length in bits
        internal uint Length_High;           // Message length in bits

        internal int Message_Block_Index;    // Index into message block array   
        internal byte[] Message_Block;      // 512-bit message blocks      

        internal int Computed;                   // Is the digest computed?          
        internal int Corrupted;                  // Is the message digest corruped?  

        internal SHA1Context()
        {
            // 20 bytes / 4 gives five words, one per chaining value.
            Intermediate_Hash = new uint[SHA1HashSize / 4]; // Message Digest  
            Message_Block = new byte[64];
        }
    }

    internal class SHA1Calculate
    {

        //      This function will initialize the SHA1Context in preparation
        //      for computing a new message digest.
        // Parameters:context: [in/out]
        //          The context to reset.

        internal static SHA_enum SHA1Reset(SHA1Context context)
        {
            if (context == null)
            {
                return SHA_enum.shaNull;
            }
            context.Length_Low = 0;
            context.Length_High = 0;
            context.Message_Block_Index = 0;

            // Initial chaining values fixed by the SHA-1 standard; a context reused for a new
            // message must pass through here again.
            context.Intermediate_Hash[0] = 0x67452301;
            context.Intermediate_Hash[1] = 0xEFCDAB89;
            context.Intermediate_Hash[2] = 0x98BADCFE;
            context.Intermediate_Hash[3] = 0x10325476;
            context.Intermediate_Hash[4] = 0xC3D2E1F0;

            context.Computed = 0;
            context.Corrupted = 0;

            return SHA_enum.shaSuccess;
        }

        //      This function will return the 160-bit message digest into the
        //      Message_Digest array provided by the caller.
        //      If the message digest has already been calculated using
        //      SHA1Input, it will be returned immediately to the caller.

        // Parameters: context: [in/out]
        //          The context to use to calculate the SHA-1 hash.
        //      Message_Digest: [out]
        //          Where the digest is returned.
        // Returns:SHA code

        internal static SHA_enum SHA1Result(SHA1Context context, byte[] Message_Digest)
        {
            int i;                                  // Counter                 

            if (context == null || Message_Digest == null)
            {
                return SHA_enum.shaNull;
            }

            // Once corrupted, the context reports the stored code on every later call.
            if (context.Corrupted != 0)
            {
                return (SHA_enum)context.Corrupted;
            }

            // Padding runs only once; later calls return the same digest from the finished
            // chaining words.
            if (context.Computed == 0)
            {
                SHA1PadMessage(context);
                for (i = 0; i < 64; i++)
                {
                    /* message may be sensitive, clear it out */
                    context.Message_Block[i] = 0;
                }
                context.Length_Low = 0;    // and clear length 
                context.Length_High = 0;
                context.Computed = 1;

            }

            for (i = 0; i < SHA1Context.SHA1HashSize; i++)
            {
                // Each word is written big-endian: byte i takes word i/4 shifted by 24, 16, 8 or
                // 0. E.g. i = 5 takes word 1 shifted right by 16.
                Message_Digest[i] = (byte)(context.Intermediate_Hash[i >> 2] >> 8 * (3 - (i & 0x03)));
            }

            return SHA_enum.shaSuccess;
        }

        //      This function accepts an array of octets as the next portion of
        //      the message.
        //      context:[in/out]The SHA context to update
        //      message_array:[in] An array of characters representing the next portion of
        //              the message.
        //      length: [in]The length of the message in message_array

        internal static SHA_enum SHA1Input(SHA1Context context, byte[] message_array, uint length)
        {
            // An empty input returns success before any checks, even on a null or finished
            // context.
            if (length == 0) return SHA_enum.shaSuccess;

            if (context == null || message_array == null)
            {
                return SHA_enum.shaNull;
            }

            // Adding data after the digest was taken marks the context corrupted, so later Result
            // calls fail as well.
            if (context.Computed != 0)
            {
                context.Corrupted = (int)SHA_enum.shaStateError;
                return (SHA_enum)SHA_enum.shaStateError;
            }

            if (context.Corrupted != 0)
            {
                return (SHA_enum)context.Corrupted;
            }
            int ulength_index = 0; //Temporary pointer
            while ((length-- > 0) && (context.Corrupted == 0))
            {
                context.Message_Block[context.Message_Block_Index++] =
                                                (byte)(message_array[ulength_index] & 0xFF);

                // Low wraps to 0 after 2^32 bits and carries into High, giving a 64-bit count.
                context.Length_Low += 8;
                if (context.Length_Low == 0)
                {
                    context.Length_High++;
                    if (context.Length_High == 0)
                    {
                        // Message is too long
                        context.Corrupted = 2;
                    }
                }
                // A full block is compressed at once; SHA1ProcessMessageBlock resets the index to
                // 0 for the next one.
                if (context.Message_Block_Index == 64)
                {
                    SHA1ProcessMessageBlock(context);
                }
                ulength_index++;
            }

            return (SHA_enum)SHA_enum.shaSuccess;
        }

        // This function will process the next 512 bits of the
        // message stored in the Message_Block array.
        // Parameters:context: [in/out]The SHA context to update
        // Returns: Nothing.

        private static uint SHA1CircularShift(int bits, uint word)
        {
            // Rotate left; bits is only ever 1, 5 or 30 here, so both shifts stay within 0..31.
            return ((word << bits) | (word >> (32 - bits)));
        }

        /// <summary>
        /// Compresses the current 64-byte block into the chaining words; the block bytes are read
        /// big-endian, four per word.
        /// </summary>
        private static void SHA1ProcessMessageBlock(SHA1Context context)
        {
            uint[] Constants = new uint[] { 0x5A827999, 0x6ED9EBA1, 0x8F1BBCDC, 0xCA62C1D6 }; // Constants defined in SHA-1
            int t;                  // Loop counter                
            uint[] W = new uint[80]; // Word sequence              
            uint A, B, C, D, E;     // Word buffers               

            /*
             *  Initialize the first 16 words in the array W
             */
            for (t = 0; t < 16; t++)
            {
                W[t] = ((uint)context.Message_Block[t * 4]) << 24;
                W[t] |= ((uint)context.Message_Block[t * 4 + 1]) << 16;
                W[t] |= ((uint)context.Message_Block[t * 4 + 2]) << 8;
                W[t] |= ((uint)context.Message_Block[t * 4 + 3]);
            }

            // Expands the 16 block words to 80, each the XOR of four earlier words rotated left by
            // one.
            for (t = 16; t < 80; t++)
            {
                W[t] = SHA1CircularShift(1, W[t - 3] ^ W[t - 8] ^ W[t - 14] ^ W[t - 16]);
            }

            A = context.Intermediate_Hash[0];
            B = context.Intermediate_Hash[1];
            C = context.Intermediate_Hash[2];
            D = context.Intermediate_Hash[3];
            E = context.Intermediate_Hash[4];

            // Four rounds of 20 steps, each with its own mixing function and constant. The sums
            // rely on uint wrap-around, so this must not be built with checked arithmetic.
            for (t = 0; t < 20; t++)
            {
                uint temp = SHA1CircularShift(5, A) +
                        ((B & C) | ((~B) & D)) + E + W[t] + Constants[0];
                E = D;
                D = C;
                C = SHA1CircularShift(30, B);

                B = A;
                A = temp;
            }

            for (t = 20; t < 40; t++)
            {
                uint temp = SHA1CircularShift(5, A) + (B ^ C ^ D) + E + W[t] + Constants[1];
                E = D;
                D = C;
                C = SHA1CircularShift(30, B);
                B = A;
                A = temp;
            }

            for (t = 40; t < 60; t++)
            {
                uint temp = SHA1CircularShift(5, A) +
                       ((B & C) | (B & D) | (C & D)) + E + W[t] + Constants[2];
                E = D;
                D = C;
                C = SHA1CircularShift(30, B);
                B = A;
                A = temp;
            }

            for (t = 60; t < 80; t++)
            {
                uint temp = SHA1CircularShift(5, A) + (B ^ C ^ D) + E + W[t] + Constants[3];
                E = D;
                D = C;
                C = SHA1CircularShift(30, B);
                B = A;
                A = temp;
            }

            // The round result is added into the chaining values, which carry the state into the
            // next block.
            context.Intermediate_Hash[0] += A;
            context.Intermediate_Hash[1] += B;
            context.Intermediate_Hash[2] += C;
            context.Intermediate_Hash[3] += D;
            context.Intermediate_Hash[4] += E;

            context.Message_Block_Index = 0;
        }

        //      This function pads the message to a full 512-bit block,
        //      stores the message length in bits in the last 8 octets
        //      and processes the final block(s).
        //      context: [in/out] The SHA context to pad

        private static void SHA1PadMessage(SHA1Context context)
        {
            /*
             *  Check to see if the current message block is too small to hold
             *  the initial padding bits and length.  If so, we will pad the
             *  block, process it, and then continue padding into a second block.
             */
            if (context.Message_Block_Index > 55)
            {
                context.Message_Block[context.Message_Block_Index++] = 0x80;
                while (context.Message_Block_Index < 64)
                {
                    context.Message_Block[context.Message_Block_Index++] = 0;
                }

                SHA1ProcessMessageBlock(context);

                while (context.Message_Block_Index < 56)
                {
                    context.Message_Block[context.Message_Block_Index++] = 0;
                }
            }
            else
            {
                context.Message_Block[context.Message_Block_Index++] = 0x80;
                while (context.Message_Block_Index < 56)
                {
                    context.Message_Block[context.Message_Block_Index++] = 0;
                }
            }

            /*
             *  Store the message length as the last 8 octets
             */
            context.Message_Block[56] = (byte)(context.Length_High >> 24);
            context.Message_Block[57] = (byte)(context.Length_High >> 16);
            context.Message_Block[58] = (byte)(context.Length_High >> 8);
            context.Message_Block[59] = (byte)(context.Length_High);
            context.Message_Block[60] = (byte)(context.Length_Low >> 24);
            context.Message_Block[61] = (byte)(context.Length_Low >> 16);
            context.Message_Block[62] = (byte)(context.Length_Low >> 8);
            context.Message_Block[63] = (byte)(context.Length_Low);

            SHA1ProcessMessageBlock(context);
        }
    }
}
