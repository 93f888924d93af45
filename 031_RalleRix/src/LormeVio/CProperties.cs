/*
 * Interface for a set of values looked up by string name; new CProperties() creates the class
 * named in its CoClass attribute.
 */
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace LormeVio
{
    [ComImport()]
    [TypeLibType(4304)]
    [Guid("A4D7304C-981B-5FAC-B85C-E4568D92444B")]
    [CoClass(typeof(global::Tordezo.Stubs.Framework.CPropertiesClass))]
    public interface CProperties
    {
        object GetProperty([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, Optional] object DefaultValue);
        /// <summary>
        /// The Count getter holds its own vtable slot between GetProperty and Add, so member order
        /// matters.
        /// </summary>
        int Count { get; }
        void Add(string Name, object Value);
        void SetProperty(string Name, object Value);
        bool Exists(string Name);
        void Remove(string Name);
    }
}
