using System.Diagnostics;

namespace Autodesk.iLogic.Runtime
{
    class StackTraceUtil
    {
        private StackTraceUtil()
        {
        }

        // Returns true if the call was made by an Inventor parameter change event
        // Implementationwise return true if during the last 6 calls in the stack
        // there was a possible event handler of running parameter change
        // There should be no other event handlers with method parameters 
        // of Inventor._Document, Inventor.Parameter, Inventor.EventTimingEnum, 
        // Inventor.NameValueMap, Inventor.HandlingCodeEnum ByRef.

        public static bool RunningUnderParameterChange()
        {
            // false skips file and line information, which the method-signature match below does
            // not need.
            StackTrace stackTrace = new StackTrace(false);
            int frameCount = stackTrace.FrameCount;
            // Skips the first frames. The limit is 6, clamped to frameCount - 6 and to zero. For
            // example, 20 frames scan 6 to 19, and 8 frames scan 2 to 7.
            int limit = 6;
            if (limit > frameCount - 6)
            {
                limit = frameCount - 6;
            }
            if (limit < 0)
            {
                limit = 0;
            }

            bool result = false;
            for (int i = limit; i < frameCount; i++)
            {
                string str = stackTrace.GetFrame(i).GetMethod().ToString();
                // "Void" filters for methods that return nothing. The frame is matched by its
                // signature text, not by type.
                if (str.StartsWith("Void") && str.Contains("(Inventor._Document, Inventor.Parameter, Inventor.EventTimingEnum, Inventor.NameValueMap, Inventor.HandlingCodeEnum ByRef)"))
                {
                    result = true;
                }
            }

            return result;
        }
    }
}
