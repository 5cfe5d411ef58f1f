using Microsoft.VisualBasic;
using System;
using System.Collections;
using System.Runtime.CompilerServices;

namespace Autodesk.iLogic.Runtime
{
    /// <summary>
    /// StandardModule lets VB rules call these members without the class name.
    /// </summary>
    [Microsoft.VisualBasic.CompilerServices.StandardModule]
    public static class LmiMath
    {
        public static double Ceil(double d)
        {
            return Math.Ceiling(d);
        }

        /// <summary>
        /// Returns 1 for positive values and 0 for zero, negatives and NaN, never -1.
        /// </summary>
        public static int Sign0(double d)
        {
            return (d > 0.0) ? 1 : 0;
        }

        public static double Ln(double d)
        {
            // This algorithm can not run at compile time so we must make this 
            // function as a wrapper to compute natural log. 
            return Math.Log(d);
        }

        /// <summary>
        /// An empty array gives 0; a null array throws on values.Length. NaN never compares
        /// greater, so later NaNs are ignored, but a NaN first element is returned.
        /// </summary>
        public static double MaxOfMany(params double[] values)
        {
            double value;
            double result = 0;
            if (values.Length > 0)
            {
                result = values[0];
            }

            IEnumerator enumerator = values.GetEnumerator();
            while (enumerator.MoveNext())
            {
                value = (double)enumerator.Current;
                if (value > result)
                {
                    result = value;
                }
            }
            return result;
        }
        /// <summary>
        /// Same rules as MaxOfMany: empty gives 0, and a NaN first element is returned.
        /// </summary>
        public static double MinOfMany(params double[] values)
        {
            double result = 0;
            if (values.Length > 0)
            {
                result = values[0];
            }

            IEnumerator enumerator = values.GetEnumerator();
            while (enumerator.MoveNext())
            {
                double x = (double)enumerator.Current;
                if (x < result)
                {
                    result = x;
                }
            }
            return result;
        }

        /// <summary>
        /// Is the difference between a and b at most tolerance?
        /// </summary>
        /// <returns> Returns true if the difference between a and b is
        /// not greater than tolerance </returns>
        public static bool EqualWithinTolerance(double a, double b, double tolerance)
        {
            // The bound is inclusive: a=2, b=2.5, tolerance 0.5 gives true.
            return (Math.Abs(a - b) <= tolerance);
        }


        /// <summary>
        /// Is the difference between a and b at most 10^-7?
        /// </summary>
        /// <returns> Returns true if the difference between a and b is
        /// not greater than 1.0E-7 </returns>
        public static bool EqualWithinTolerance(double a, double b)
        {
            const double tolerance= 0.0000001;
            return EqualWithinTolerance(a, b, tolerance);
        }

        /// <summary>
        /// MakeList returns an ArrayList built with 'vals'. We're using an ArrayList because 
        /// Inventor's built-in iProperty object requires an ArrayList object when creating a list.        
        /// Below is an example of using the MakeList function to create an ArrayList that contains 
        /// 2 decimal values. The iProperty object is then built using that list.
        /// Example:
        /// iProperty.Add("decimal list", "Test List", MakeList(12.5648, 97.6541))
        /// </summary>
        public static ArrayList MakeList(params object[] vals)
        {
            var list = new ArrayList();
            foreach (object val in vals)
            {
                list.Add(val);
            }

            return list;
        }

        /// <summary>
        /// MakePath returns an ArrayList built with 'pathLevels'. We're using an ArrayList because 
        /// Inventor's built-in UserPath object requires an ArrayList object when setting and getting an iProperty value.
        /// 
        /// Below is an example of using the MakePath function to populate a User-defined Project file path list Property on
        /// the documents Design Tracking Properties and for Getting the user project files path
        /// Example:
        /// 
        /// 'Create new user path list indexed iProperty and add or modify its value
        /// oProps.Add("Projects", "Project Files",  LmiMath.MakePath(@"C:\Projects", @"\\MyServer\Projects")); ' Add a user defined path list property ("User project file list") on the Design Tracking Properties tab
        /// oProps.Value("Projects", "Project Files", LmiMath.MakePath(@"C:\Projects", @"\\MyServer\Projects"));
        /// oProps.Value("Design Tracking Properties", "Project", "SomeProject");
        ///        
        /// 'Get the user project file path from this user path list
        /// Dim projFile As String
        /// projFile = oProps.UserPaths("Design Tracking Properties","User Path List").Path("kProjectFile")(1)
        /// </summary>
        public static ArrayList MakePath(params object[] pathLevels)
        {
            // An object[] passed to a params object[] parameter is used as the argument array
            // itself, so the levels are spread into the list rather than nested.
            return LmiMath.MakeList(pathLevels);
        }
    }
}
