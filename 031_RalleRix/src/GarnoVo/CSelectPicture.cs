/*
 * Bundles _CSelectPicture with XML serialization and _IAction; CoClass makes new CSelectPicture()
 * create a CSelectPictureClass object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using MSXML2;
using LormeVio;
using RalleRix;

namespace GarnoVo
{
    [CoClass(typeof(CSelectPictureClass))]
    [Guid("AABF5030-6A25-57A3-A25E-683015B08ED8")]
    [ComImport]
    public interface CSelectPicture : _CSelectPicture, _IXMLSerializable, _IAction
    {
    }
}
