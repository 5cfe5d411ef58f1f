/*
 * Managed wrappers over native handles from galvelin.dll. Every class derives from CBase, which
 * holds one handle, releases it through ReleaseInstance on Dispose or finalization, and turns
 * nonzero status codes into exceptions. The static Wrapper.GetEngineManager is the entry point.
 * Its CEngineManager hands out CEngineInformation and CEngineInformationCollection objects, and
 * each wraps a returned handle that is released when that wrapper is disposed. Strings go to
 * native code as NUL-terminated UTF-8 byte arrays. Strings come back through two calls: the first
 * asks for the needed size with an empty buffer, and the second fills a pinned array of that size.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;

namespace GalveLin
{
    public class CBase : IDisposable
    {
        /// <summary>
        /// Native handle owned by this wrapper. It is IntPtr.Zero once released, which is how
        /// Dispose knows there is nothing left to free.
        /// </summary>
        protected IntPtr Handle;
        public CBase(IntPtr NewHandle)
        {
            Handle = NewHandle;
        }

        /// <summary>
        /// Dispose passes disposing true and the finalizer passes false. Either way, only the
        /// unmanaged handle is freed here.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {
                // Dispose managed resources.
            }

            // Free unmanaged resources.
            if (Handle != IntPtr.Zero)
            {
                Internal.GalveLinWrapper.ReleaseInstance(Handle);
                // Zeroing the handle makes a second Dispose, or a finalizer run after an explicit
                // Dispose, skip the release.
                Handle = IntPtr.Zero;
            }
        }

        // Implement IDisposable.
        public void Dispose()
        {
            Dispose(disposing: true);
            // The handle is already released, so the finalizer would have nothing left to do.
            GC.SuppressFinalize(this);
        }

        // Use C# destructor syntax for finalization code.
        ~CBase()
        {
            Dispose(disposing: false);
        }

        /// <summary>
        /// Any nonzero status goes to ThrowError with this instance's handle, so the exception can
        /// carry the instance's last error text. Zero returns without effect.
        /// </summary>
        protected void CheckError(int errorCode)
        {
            if (errorCode != 0)
            {
                Internal.GalveLinWrapper.ThrowError(Handle, errorCode);
            }
        }

        public IntPtr GetHandle()
        {
            return Handle;
        }
    }

    public class CEngineInformation : CBase
    {
        public CEngineInformation(IntPtr NewHandle) : base(NewHandle) { }
        /// <summary>
        /// The native value arrives as an int and is cast to eEngineType without a range check, so
        /// an unknown number yields an unnamed enum value.
        /// </summary>
        public eEngineType QueryType()
        {
            int AType = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryType(Handle, out AType));
            return (eEngineType)(AType);
        }

        public UInt32 QueryVersion()
        {
            UInt32 AVersion = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryVersion(Handle, out AVersion));
            return AVersion;
        }

        public UInt32 QueryMinorVersion()
        {
            UInt32 AMinorVersion = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryMinorVersion(Handle, out AMinorVersion));
            return AMinorVersion;
        }

        public eEngineStatus QueryStatus()
        {
            int AStatus = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryStatus(Handle, out AStatus));
            return (eEngineStatus)(AStatus);
        }

        /// <summary>
        /// The first call passes size 0 and a null buffer and only reports how many bytes are
        /// needed. The second call fills a pinned array of that size. Example: a reported need of
        /// 20 gives a 20-byte array, and any trailing NUL bytes are trimmed after UTF-8 decoding.
        /// </summary>
        public string QueryLocation()
        {
            UInt32 sizeLocation = 0;
            UInt32 neededLocation = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryLocation(Handle, sizeLocation, out neededLocation, IntPtr.Zero));
            byte[] cLocationValue = new byte[neededLocation];
            // Pinning keeps the array from moving while native code writes through its address.
            // The pin is released right after the call.
            GCHandle pLocationValue = GCHandle.Alloc(cLocationValue, GCHandleType.Pinned);
            CheckError(Internal.GalveLinWrapper.EngineInformation_QueryLocation(Handle, neededLocation, out neededLocation, pLocationValue.AddrOfPinnedObject()));
            pLocationValue.Free();
            return Encoding.UTF8.GetString(cLocationValue).TrimEnd('\0');
        }
    }

    public class CEngineInformationCollection : CBase
    {
        public CEngineInformationCollection(IntPtr NewHandle) : base(NewHandle) { }
        public UInt32 Count()
        {
            UInt32 ACount = 0;
            CheckError(Internal.GalveLinWrapper.EngineInformationCollection_Count(Handle, out ACount));
            return ACount;
        }

        /// <summary>
        /// The returned CEngineInformation wraps its own handle and releases it on its own Dispose,
        /// separately from the collection.
        /// </summary>
        public CEngineInformation At(UInt32 AIndex)
        {
            IntPtr AEngine = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.EngineInformationCollection_At(Handle, AIndex, out AEngine));
            return new CEngineInformation(AEngine);
        }
    }

    public class CEngineManager : CBase
    {
        public CEngineManager(IntPtr NewHandle) : base(NewHandle) { }

        public CEngineInformation QueryRequiredEngine(string AFilePath)
        {
            // Appending '\0' before encoding hands native code a NUL-terminated UTF-8 string.
            byte[] cFilePath = Encoding.UTF8.GetBytes(AFilePath + '\0');
            IntPtr AEngine = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.EngineManager_QueryRequiredEngine(Handle, cFilePath, out AEngine));
            return new CEngineInformation(AEngine);
        }

        /// <summary>
        /// The enum is passed as its int value. ConstructRequiredEngine2 does the same and adds a
        /// minor version.
        /// </summary>
        public CEngineInformation ConstructRequiredEngine(eEngineType AType, UInt32 AMajorVersion)
        {
            int eType = (int)(AType);
            IntPtr AEngine = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.EngineManager_ConstructRequiredEngine(Handle, eType, AMajorVersion, out AEngine));
            return new CEngineInformation(AEngine);
        }

        public CEngineInformation ConstructRequiredEngine2(eEngineType AType, UInt32 AMajorVersion, UInt32 AMinorVersion)
        {
            int eType = (int)(AType);
            IntPtr AEngine = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.EngineManager_ConstructRequiredEngine2(Handle, eType, AMajorVersion, AMinorVersion, out AEngine));
            return new CEngineInformation(AEngine);
        }

        public void InstallEngine(CEngineInformation AEngine, string ACommandName)
        {
            IntPtr AEngineHandle = IntPtr.Zero;
            // A null engine is sent as a zero handle.
            if (AEngine != null) AEngineHandle = AEngine.GetHandle();
            byte[] cCommandName = Encoding.UTF8.GetBytes(ACommandName + '\0');
            CheckError(Internal.GalveLinWrapper.EngineManager_InstallEngine(Handle, AEngineHandle, cCommandName));
        }

        public CEngineInformationCollection QueryEngines(eEngineType AType)
        {
            int eType = (int)(AType);
            IntPtr AEngines = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.EngineManager_QueryEngines(Handle, eType, out AEngines));
            return new CEngineInformationCollection(AEngines);
        } 
        public void SetProductOEMFlag(bool AIsOEMProduct)
        {
            // The flag crosses the boundary as one byte: 1 for true, 0 for false.
            CheckError(Internal.GalveLinWrapper.EngineManager_SetProductOEMFlag(Handle, AIsOEMProduct ? (byte)(1) : (byte)(0)));
        }
    }

    // Wrapper for C++ functions.
    class Wrapper
    {
        /// <summary>
        /// Passes a zero handle, so ThrowError skips the last-error lookup and the exception text
        /// stays at its generic default.
        /// </summary>
        static void CheckError(int errorCode)
        {
            if (errorCode != 0)
            {
                Internal.GalveLinWrapper.ThrowError(IntPtr.Zero, errorCode);
            }
        }

        public static void GetVersion(out UInt32 AMajor, out UInt32 AMinor, out UInt32 AMicro)
        {
            CheckError(Internal.GalveLinWrapper.GetVersion(out AMajor, out AMinor, out AMicro));
        }

        /// <summary>
        /// Reports whether the instance has a pending error, or the library does when AInstance is
        /// null. The text comes back through AErrorMessage using the same size-then-fill calls as
        /// QueryLocation.
        /// </summary>
        public static bool GetLastError(CBase AInstance, out string AErrorMessage)
        {
            IntPtr Handle = IntPtr.Zero;
            if (AInstance != null) Handle = AInstance.GetHandle();
            byte AHasError = 0;
            UInt32 sizeErrorMessage = 0;
            UInt32 neededErrorMessage = 0;
            CheckError(Internal.GalveLinWrapper.GetLastError(Handle, sizeErrorMessage, out neededErrorMessage, IntPtr.Zero, out AHasError));
            sizeErrorMessage = neededErrorMessage;
            byte[] cErrorMessage = new byte[sizeErrorMessage];
            GCHandle pErrorMessage = GCHandle.Alloc(cErrorMessage, GCHandleType.Pinned);
            CheckError(Internal.GalveLinWrapper.GetLastError(Handle, sizeErrorMessage, out neededErrorMessage, pErrorMessage.AddrOfPinnedObject(), out AHasError));
            pErrorMessage.Free();

            AErrorMessage = Encoding.UTF8.GetString(cErrorMessage).TrimEnd('\0');
            return AHasError != 0;
        }

        /// <summary>
        /// Passes the instance's handle, or zero for null, straight to the native call. This method
        /// and ReleaseInstance leave the wrapper's own Handle field unchanged.
        /// </summary>
        public static void AcquireInstance(CBase AInstance)
        {
            IntPtr Handle = IntPtr.Zero;
            if (AInstance != null) Handle = AInstance.GetHandle();
            CheckError(Internal.GalveLinWrapper.AcquireInstance(Handle));
        }

        public static void ReleaseInstance(CBase AInstance)
        {
            IntPtr Handle = IntPtr.Zero;
            if (AInstance != null) Handle = AInstance.GetHandle();
            CheckError(Internal.GalveLinWrapper.ReleaseInstance(Handle));
        }

        /// <summary>
        /// The three strings are encoded as NUL-terminated UTF-8. The returned manager handle is
        /// released when the CEngineManager is disposed.
        /// </summary>
        public static CEngineManager GetEngineManager(string AProductLineCode, string ARelease, string ALanguage)
        {
            byte[] cProductLineCode = Encoding.UTF8.GetBytes(AProductLineCode + '\0');
            byte[] cRelease = Encoding.UTF8.GetBytes(ARelease + '\0');
            byte[] cLanguage = Encoding.UTF8.GetBytes(ALanguage + '\0');
            IntPtr AInstance = IntPtr.Zero;
            CheckError(Internal.GalveLinWrapper.GetEngineManager(cProductLineCode, cRelease, cLanguage, out AInstance));
            return new CEngineManager(AInstance);
        }
    }
}
