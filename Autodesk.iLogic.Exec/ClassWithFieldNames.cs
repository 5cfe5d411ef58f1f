/*
 * Holds one scanned class's short and full names together with the matched names. FieldNames stays
 * null until SetFieldNames assigns the list.
 */
using System;
using System.Collections.Generic;

namespace Autodesk.iLogic.Exec
{
    [Serializable]
    public class ClassWithFieldNames
    {
        public string ClassName
        {
            get;
            internal set;
        }

        public string ClassFullName
        {
            get;
            internal set;
        }

        public IList<NameWithReadOnlySetting> FieldNames
        {
            get { return m_fieldNames; }
        }

        private List<NameWithReadOnlySetting> m_fieldNames;

        internal void SetFieldNames(List<NameWithReadOnlySetting> value)
        {
            m_fieldNames = value;
        }
    }
}
