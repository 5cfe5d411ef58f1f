/*
 * Names the three classes that ReturnTextType sorts text into.
 */
using System;

namespace prideRa.Numinc
{
    public enum TextType
    {
        Integer,
        String,
        Alphanumeric
    }
}
