/*
 * Forwards three calls to a COM object: ApproachEndServTaxTbl and GetPayrollSubscriptionInfos each
 * return a bool and hand a count back through a ref int, while ValidatePaySubscription returns a
 * PayrollValidationError.
 */
using System;

namespace ValraTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [ClassInterfaceAttribute(ClassInterfaceType.None)]
    [GuidAttribute("FCD9A330-4638-4CDB-BC5D-9DAB29458E2D")]
    [ComImportAttribute()]
    public class CPaySubscriptionClass : _CPaySubscription, CPaySubscription
    {
        [DispIdAttribute(1610809345)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool ApproachEndServTaxTbl([In()] [Out()] ref int DaysLeft);

        /// <summary>
        /// ChqDate travels as an OLE Automation DATE; DataReturn is in/out, so the caller's
        /// VBA.Collection reference may be replaced by one set on the COM side.
        /// </summary>
        [DispIdAttribute(1610809346)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern ValraTro.PayrollValidationError ValidatePaySubscription([In()] [MarshalAs(UnmanagedType.Interface)] Scripting.Dictionary Employees, [In()] System.DateTime ChqDate, [In()] [Out()] [MarshalAs(UnmanagedType.Interface)] ref VBA.Collection DataReturn);

        [DispIdAttribute(1610809348)]
        [MethodImplAttribute(MethodImplOptions.InternalCall)]
        public virtual extern bool GetPayrollSubscriptionInfos([In()] [Out()] ref int MaxEmployees);
    }
}
