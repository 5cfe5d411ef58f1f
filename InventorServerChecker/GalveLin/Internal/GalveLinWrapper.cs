/*
 * Declares the native entry points of galvelin.dll, plus one helper that turns a failed status
 * into a managed exception. Handles are passed and returned as IntPtr, and strings go in as byte
 * arrays. Text comes out through a caller-supplied buffer whose needed size the same function
 * reports. ThrowError is called from the CheckError methods of the wrapper classes, after a native
 * call has already failed.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace GalveLin.Internal
{
    /// <summary>
    /// Raw P/Invoke surface of galvelin.dll. Every entry point uses cdecl and returns an int status
    /// where 0 means success; results come back through out parameters.
    /// </summary>
    public class GalveLinWrapper
    {
        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformation_querytype", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformation_QueryType(IntPtr Handle, out int AType);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformation_queryversion", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformation_QueryVersion(IntPtr Handle, out UInt32 AVersion);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformation_queryminorversion", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformation_QueryMinorVersion(IntPtr Handle, out UInt32 AMinorVersion);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformation_querystatus", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformation_QueryStatus(IntPtr Handle, out int AStatus);

        /// <summary>
        /// sizeLocation is the capacity of dataLocation in bytes. With 0 and IntPtr.Zero, the call
        /// only writes neededLocation.
        /// </summary>
        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformation_querylocation", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformation_QueryLocation(IntPtr Handle, UInt32 sizeLocation, out UInt32 neededLocation, IntPtr dataLocation);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformationcollection_count", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformationCollection_Count(IntPtr Handle, out UInt32 ACount);

        /// <summary>
        /// AEngine receives a handle that the managed side wraps in CEngineInformation and releases
        /// on Dispose.
        /// </summary>
        [DllImport("galvelin.dll", EntryPoint = "galvelin_engineinformationcollection_at", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineInformationCollection_At(IntPtr Handle, UInt32 AIndex, out IntPtr AEngine);

        /// <summary>
        /// A byte[] is marshaled as a pointer to its first byte, so callers append the NUL
        /// terminator themselves before encoding.
        /// </summary>
        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_queryrequiredengine", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_QueryRequiredEngine(IntPtr Handle, byte[] AFilePath, out IntPtr AEngine);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_constructrequiredengine", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_ConstructRequiredEngine(IntPtr Handle, int AType, UInt32 AMajorVersion, out IntPtr AEngine);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_constructrequiredengine2", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_ConstructRequiredEngine2(IntPtr Handle, int AType, UInt32 AMajorVersion, UInt32 AMinorVersion, out IntPtr AEngine);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_installengine", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_InstallEngine(IntPtr Handle, IntPtr AEngine, byte[] ACommandName);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_queryengines", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_QueryEngines(IntPtr Handle, int AType, out IntPtr AEngines);

        /// <summary>
        /// The flag is declared as one byte rather than bool, matching the 1 or 0 that
        /// CEngineManager sends.
        /// </summary>
        [DllImport("galvelin.dll", EntryPoint = "galvelin_enginemanager_setproductoemflag", CallingConvention = CallingConvention.Cdecl)]
        public static extern int EngineManager_SetProductOEMFlag(IntPtr Handle, byte AIsOEMProduct);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_getversion", CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int GetVersion(out UInt32 AMajor, out UInt32 AMinor, out UInt32 AMicro);

        /// <summary>
        /// Same size-and-buffer contract as QueryLocation. AHasError is nonzero when an error is
        /// recorded for AInstance.
        /// </summary>
        [DllImport("galvelin.dll", EntryPoint = "galvelin_getlasterror", CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int GetLastError(IntPtr AInstance, UInt32 sizeErrorMessage, out UInt32 neededErrorMessage, IntPtr dataErrorMessage, out byte AHasError);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_acquireinstance", CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int AcquireInstance(IntPtr AInstance);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_releaseinstance", CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int ReleaseInstance(IntPtr AInstance);

        [DllImport("galvelin.dll", EntryPoint = "galvelin_getenginemanager", CharSet = CharSet.Ansi, CallingConvention = CallingConvention.Cdecl)]
        public static extern int GetEngineManager(byte[] AProductLineCode, byte[] ARelease, byte[] ALanguage, out IntPtr AInstance);

        /// <summary>
        /// Builds the best message it can and always ends by throwing ExternalException with the
        /// original errorCode, whatever happens while reading the native error text.
        /// </summary>
        public static void ThrowError(IntPtr Handle, int errorCode)
        {
            string messageError = "GalveLin Error";

            // A zero handle gives no instance to ask, so the generic message is used as is.
            if (Handle != IntPtr.Zero)
            {
                UInt32 sizeErrorMessage = 0;
                UInt32 neededErrorMessage = 0;
                byte AHasError = 0;

                // Calls the native GetLastError directly and checks its status here instead of
                // through CheckError, so a failure at this point cannot start another ThrowError.
                int errorCode2 = GetLastError(Handle, sizeErrorMessage, out neededErrorMessage, IntPtr.Zero, out AHasError);
                // The buffer is only allocated and read when the size query succeeded and reported
                // an error.
                if (errorCode2 == 0 && AHasError != 0)
                {
                    sizeErrorMessage = neededErrorMessage;
                    byte[] cErrorMessage = new byte[sizeErrorMessage];
                    GCHandle pErrorMessage = GCHandle.Alloc(cErrorMessage, GCHandleType.Pinned);
                    errorCode2 = GetLastError(Handle, sizeErrorMessage, out neededErrorMessage, pErrorMessage.AddrOfPinnedObject(), out AHasError);
                    pErrorMessage.Free();

                    // Text is appended only if the second call also succeeds and still reports an
                    // error; otherwise the message stays generic. Example: native text "file not
                    // found" gives "GalveLin Error: file not found".
                    if (errorCode2 == 0 && AHasError != 0)
                    {
                        messageError = messageError + ": " + Encoding.UTF8.GetString(cErrorMessage).TrimEnd('\0');
                    }
                }
            }

            throw new ExternalException(messageError, errorCode);
        }
    }
}
