/*
 * Holds an arbitrary Tag object under an internal, freshly generated GUID string ID.
 */
using System;

namespace FlexGridX
{
    public class RowColUserData
    {
        internal String ID { get; private set; }
        public Object Tag { get; set; }

        public RowColUserData()
        {
            ID = Guid.NewGuid().ToString();
        }
    }
}
