using Autodesk.AutoCAD.Runtime;

namespace prideRa
{
    /// <summary>The grip overrule that GOO turns on and off (one instance, registered on Entity).</summary>
    public class GripVectorOverrule : Overrule
    {
        public static bool overruling = false;
        public static GripVectorOverrule theOverrule = new GripVectorOverrule();
    }

    /// <summary>The object overrule that OOO turns on and off.</summary>
    public class TestObjectOverrule : Overrule
    {
        public static bool overruling = false;
        public static TestObjectOverrule theOverrule = new TestObjectOverrule();
    }

    /// <summary>The subentity overrule that SOO turns on and off.</summary>
    public class TestSubentityOverrule : Overrule
    {
        public static bool overruling = false;
        public static TestSubentityOverrule theOverrule = new TestSubentityOverrule();
    }
}
