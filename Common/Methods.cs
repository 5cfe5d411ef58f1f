using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Microsoft.Win32;

namespace Common
{
    /// <summary>
    /// Array helpers, the "last used" values and lists kept under HKEY_CURRENT_USER\regFolder,
    /// and messages. A single value is a registry value named after its control; a list of the
    /// last N values is a subkey named after its control with values "0", "1", ... in order.
    /// </summary>
    public static class Methods
    {
        /// <summary>
        /// A copy of the array with newSize elements; the elements that fit are kept.
        /// </summary>
        public static Array ResizeArray(Array oldArray, int newSize)
        {
            Array newArray = Array.CreateInstance(oldArray.GetType().GetElementType(), newSize);
            Array.Copy(oldArray, newArray, Math.Min(oldArray.Length, newSize));
            return newArray;
        }

        /// <summary>
        /// A copy of the two-dimensional array as [rows, columns]; the elements that fit are kept.
        /// </summary>
        public static T[,] ResizeArray<T>(ref T[,] oldArray, int columns, int rows)
        {
            T[,] newArray = new T[rows, columns];
            for (int r = 0; r < Math.Min(rows, oldArray.GetLength(0)); r++)
                for (int c = 0; c < Math.Min(columns, oldArray.GetLength(1)); c++)
                    newArray[r, c] = oldArray[r, c];
            oldArray = newArray;
            return newArray;
        }

        /// <summary>
        /// The value saved under name, or null when it was never saved.
        /// </summary>
        public static string readLast(string regFolder, string name)
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(regFolder))
            {
                object value = key?.GetValue(name);
                return value?.ToString();
            }
        }

        public static void saveLast(string regFolder, string name, string value)
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(regFolder))
            {
                key.SetValue(name, value);
            }
        }

        public static string[] readLast05(string regFolder, string name)
        {
            return readLastList(regFolder, name, 5);
        }

        public static string[] readLast50(string regFolder, string name)
        {
            return readLastList(regFolder, name, 50);
        }

        public static void saveLast05(string regFolder, string name, string value, string[] previous)
        {
            saveLastList(regFolder, name, value, previous, 5);
        }

        public static void saveLast10(string regFolder, string name, string value, string[] previous)
        {
            saveLastList(regFolder, name, value, previous, 10);
        }

        public static void saveLast50(string regFolder, string name, string value, string[] previous)
        {
            saveLastList(regFolder, name, value, previous, 50);
        }

        static string[] readLastList(string regFolder, string name, int count)
        {
            List<string> list = new List<string>();
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(regFolder + "\\" + name))
            {
                for (int i = 0; key != null && i < count; i++)
                {
                    object value = key.GetValue(i.ToString());
                    if (value == null)
                        break;
                    list.Add(value.ToString());
                }
            }
            return list.ToArray();
        }

        /// <summary>
        /// Saves value first, then the previous values, without blanks or repeats, at most count.
        /// </summary>
        static void saveLastList(string regFolder, string name, string value, string[] previous, int count)
        {
            List<string> list = new List<string>();
            if (valid.str(value))
                list.Add(value.Trim());
            foreach (string item in previous ?? new string[0])
                if (valid.str(item) && !list.Contains(item.Trim()) && list.Count < count)
                    list.Add(item.Trim());

            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(regFolder))
            {
                deleteRegistrySubKeys(key, name);
                using (RegistryKey listKey = key.CreateSubKey(name))
                {
                    for (int i = 0; i < list.Count; i++)
                        listKey.SetValue(i.ToString(), list[i]);
                }
            }
        }

        /// <summary>
        /// Deletes the value name under HKEY_CURRENT_USER\regFolder.
        /// </summary>
        public static void deleteRegistryKey(string regFolder, string name)
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(regFolder, true))
            {
                key?.DeleteValue(name, false);
            }
        }

        /// <summary>
        /// Deletes the subkey name, with its values and subkeys, under key.
        /// </summary>
        public static void deleteRegistrySubKeys(RegistryKey key, string name)
        {
            key.DeleteSubKeyTree(name, false);
        }

        /// <summary>
        /// The current date and time as text that fits in a file or block name.
        /// </summary>
        public static string dateTimeFormatted()
        {
            return DateTime.Now.ToString("yyyyMMdd_HHmmss_fff");
        }

        public static string validateStrEndsWthBackslash(string str)
        {
            if (str != null && !str.EndsWith("\\"))
                return str + "\\";
            return str;
        }

        public static void Message(Exception ex)
        {
            MessageBox.Show(ex.Message + Environment.NewLine + ex.StackTrace, ex.GetType().Name);
        }
    }
}
