/*
 * Plain data holders: DData pairs an index with text, FormattedBlocksData keeps a part number with
 * lists of rows, and each Row holds one key/value string pair.
 */
using System.Collections.Generic;

namespace prideRa
{
    public class DData
    {
        public int index { get; set; }
        public string data { get; set; }

    }

    public class FormattedBlocksData
    {
        public string PartNumber { get; set;}
        public List<List<Row>> AttValsList { get; set; }
        
       
    }

    public class Row
    {
        public string Key { get; set; }
        public string Value { get; set; }
    }
}
