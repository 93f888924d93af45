/*
 * Declares the COM identity record of an add-on. It holds a settable ID, name, version, key,
 * descriptive texts, language collection and framework version bounds, read-only encrypted forms
 * of the ID and key, and the methods IncrementRevision and NewGuid.
 */
namespace EvmeVio {
    
    /// <summary>
    /// Interface for the 'AddonId' class.
    /// </summary>
    [global::System.Runtime.InteropServices.ComImportAttribute()]
    [global::System.Runtime.InteropServices.GuidAttribute("8CF14D55-B003-4449-8C8B-D3548C6204F7")]
    [global::System.Runtime.InteropServices.TypeLibTypeAttribute(((short)(4304)))]
    public interface _IAddonId {
        
        /// <summary>
        /// Increments the Revision.
        /// </summary>
        [global::System.Runtime.CompilerServices.MethodImplAttribute(global::System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [global::System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        void IncrementRevision();
        string ID { get; set; }
        string Name { get; set; }
        string Version { get; set; }
        string PrivateKey { get; set; }
        /// <summary>
        /// EncryptedId and EncryptedPrivateKey have no setter, so callers can only read them.
        /// </summary>
        string EncryptedId { get; }
        string EncryptedPrivateKey { get; }
        string Category { get; set; }
        string Summary { get; set; }
        string Details { get; set; }
        VBA.Collection Languages { get; set; }
        /// <summary>
        /// The framework version and its bounds are plain strings, so no version ordering is
        /// checked in managed code.
        /// </summary>
        string FrameworkVersion { get; set; }
        string FrameworkMinVersion { get; set; }
        string FrameworkMaxVersion { get; set; }
        /// <summary>
        /// Returns the new GUID as a string, the same type as the ID property.
        /// </summary>
        string NewGuid();
    }
}
