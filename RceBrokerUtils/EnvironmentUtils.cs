/*
 * Reads the process's initial environment block through a native call and parses it into a
 * name-to-value table, which is cached after the first successful parse. A parse failure leaves
 * the cache null, so the next call tries again.
 */
using System;
using System.Collections;
using System.Runtime.InteropServices;

namespace RceBrokerUtils
{
    internal static class EnvironmentUtils
    {
        static Hashtable _InitialEnvironmentVariables = null;

        public static unsafe IDictionary GetInitialEnvironmentVariables()
        {
            if (_InitialEnvironmentVariables != null)
                return _InitialEnvironmentVariables;

            char* startEnvironment = OSxEnvironmentBlock.GetInitialEnvironmentBlock();
            if (startEnvironment == null)
            {
                // A null block is reported as an OutOfMemoryException outside the try, so it
                // reaches the caller instead of becoming a null result.
                throw new OutOfMemoryException();
            }

            try
            {
                var table = new Hashtable();

                //
                // loop through flat array reading one string at a time
                //
                char* currEnvironment = startEnvironment;
                // The block is a run of null-terminated strings ended by an empty one; for
                // example, "A=1\0B=2\0\0" yields A and B and then stops.
                while (true)
                {
                    string curEntryString = new string(currEnvironment);
                    if (string.IsNullOrEmpty(curEntryString))
                        break;
                    int equalIndex = curEntryString.IndexOf('=');
                    // Entries with no '=' or starting with '=' are skipped. For a repeated name
                    // the first value stays, and the duplicate's exception is ignored.
                    if (equalIndex > 0)
                    {
                        var name = curEntryString.Substring(0, equalIndex);
                        var value = curEntryString.Substring(equalIndex + 1);
                        try
                        {
                            table.Add(name, value);
                        }
                        catch (ArgumentException)
                        {
                        }
                    }

                    currEnvironment += curEntryString.Length + 1;
                }

                _InitialEnvironmentVariables = table;
            }
            catch
            {
                _InitialEnvironmentVariables = null;
            }

            return _InitialEnvironmentVariables;
        }

        internal static class OSxEnvironmentBlock
        {
            [DllImport("WinSupport.dll", EntryPoint = "GetInitialEnvironmentBlock")]
            internal static extern unsafe char* GetInitialEnvironmentBlock();
        }
    }
}
