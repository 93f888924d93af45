/*
 * Search-preference status codes, where 0 means success and nonzero values flag a bad preference.
 */
using System;
using System.Runtime.InteropServices;

namespace ActiveDs
{
    public enum ADS_STATUSENUM
    {
        ADS_STATUS_S_OK = 0,
        ADS_STATUS_INVALID_SEARCHPREF = 1,
        ADS_STATUS_INVALID_SEARCHPREFVALUE = 2,
    }
}
