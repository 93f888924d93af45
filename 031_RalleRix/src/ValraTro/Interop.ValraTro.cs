/*
 * Declares enums shared with a COM type library; each carries a GUID and numbers its members from
 * zero in declared order.
 */
using System;
using System.Runtime.InteropServices;

namespace ValraTro
{
    [Guid("43E76108-D6D4-47A6-AB57-C061468E6BAA")]
    public enum AccountCurrencyValidationResultEnum
    {
        acvValid,
        acvValidMismatchedCurrency,
        acvInvalidUnknownAccount,
        acvInvalidMismatchedCurrency
    }

    [Guid("976F4086-1869-4FBF-825E-974ADE948ED2")]
    public enum AddressTypeEnum
    {
        ateCustomer,
        ateCustomerAddress,
        ateEmployee,
        ateSupplier,
        ateWarehouse,
        ateCie
    }

    [Guid("05AF8EE3-5477-4440-B524-9156D4266B73")]
    public enum AffTypeEnum
    {
        atSales,
        atPurchases,
        /// <summary>
        /// ATAmntAll is 2, following atSales 0 and atPurchases 1.
        /// </summary>
        ATAmntAll
    }
}
