/*
 * No explicit values are given, so C# numbers these 0, 1 and 2 in declaration order, and
 * reordering them changes the codes.
 */
namespace PelbeVan
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("4E8A5F21-67EA-477B-995D-993454099526")]
    public enum SubclassErrorEnum
    {
        seAlreadySubclassed,
        seInvalidWindow,
        seNoExternalWindow
    }
}
