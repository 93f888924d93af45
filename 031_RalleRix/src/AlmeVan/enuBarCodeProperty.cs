/*
 * Declares a one-member enum for bar-code properties.
 */
using System;
using System.Runtime.InteropServices;

namespace AlmeVan
{
    public enum enuBarCodeProperty
    {
        /// <summary>
        /// This is the sole member, with value 0.
        /// </summary>
        bcpAll,
    }
}
