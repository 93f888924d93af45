/*
 * Wraps a COM web-wizard host. AddPages takes the caller's page array, GetFirstPage and
 * GetLastPage return pages as 32-bit int handles, and the two URL setters pass UTF-16 strings.
 */
namespace olelib {
    using System.Runtime.InteropServices;    
    
    [ComImportAttribute()]
    [GuidAttribute("C827F149-55C1-4D28-935E-57E47CAED973")]
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [TypeLibTypeAttribute(TypeLibTypeFlags.FCanCreate)]
    public class WebWizardHostClass : IWebWizardExtension, WebWizardHost {
        
        /// <summary>
        /// aPages is a ref to the first element, so pass ref pages[0] with cPages no larger than
        /// pages.Length. Since the array is in and out, entries may come back changed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int AddPages([InAttribute()] [OutAttribute()] ref int aPages, [InAttribute()] int cPages);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetFirstPage();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int GetLastPage();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetInitialURL([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszUrl);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetErrorURL([InAttribute()] [MarshalAsAttribute(UnmanagedType.LPWStr)] string pszErrorURL);
    }
}
