/*
 * Result codes for SHA operations; success is zero.
 */
namespace Autodesk.iLogic.Common.Utility
{
    internal enum SHA_enum
    {
        shaSuccess = 0,
        /// <summary>
        /// Following values auto-increment: 1, 2, 3.
        /// </summary>
        shaNull,
        shaInputTooLong,
        shaStateError
    }
}
