// SQL Server stand-in: the T-SQL functions that the suite's statements call and SQLite lacks,
// registered as SQLite functions: GETDATE(), YEAR(d), DATEPART(part, d), LEN(s), REPLICATE(s, n).
// Dates are kept in SQLite as text in DateFormat.
using System;
using System.Globalization;
using Mono.Data.Sqlite;

namespace Tordezo.Stubs.SqlServer
{
    public static class SqlFunctions
    {
        public const string DateFormat = "yyyy-MM-dd HH:mm:ss.fff";

        public static void Register()
        {
            SqliteFunction.RegisterFunction(typeof(GetDate));
            SqliteFunction.RegisterFunction(typeof(Year));
            SqliteFunction.RegisterFunction(typeof(DatePart));
            SqliteFunction.RegisterFunction(typeof(Len));
            SqliteFunction.RegisterFunction(typeof(Replicate));
        }

        public static DateTime ToDate(object value)
        {
            if (value is DateTime) return (DateTime)value;
            return DateTime.Parse(Convert.ToString(value, CultureInfo.InvariantCulture), CultureInfo.InvariantCulture);
        }

        [SqliteFunction(Name = "GETDATE", Arguments = 0, FuncType = FunctionType.Scalar)]
        public class GetDate : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                // GETDATE gives text in DateFormat, whereas SQL Server returns a datetime value.
                return DateTime.Now.ToString(DateFormat, CultureInfo.InvariantCulture);
            }
        }

        [SqliteFunction(Name = "YEAR", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class Year : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args[0] == null || args[0] is DBNull) return null;
                return ToDate(args[0]).Year;
            }
        }

        [SqliteFunction(Name = "DATEPART", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class DatePart : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args[1] == null || args[1] is DBNull) return null;
                DateTime d = ToDate(args[1]);
                switch (Convert.ToString(args[0]).ToLowerInvariant())
                {
                    case "yyyy": case "yy": case "year": return d.Year;
                    case "q": case "qq": case "quarter": return (d.Month - 1) / 3 + 1;
                    case "m": case "mm": case "month": return d.Month;
                    case "d": case "dd": case "day": return d.Day;
                    // The week start here stays Sunday whatever the session sets, whereas SQL
                    // Server follows SET DATEFIRST.
                    case "ww": case "wk": case "week":
                        // Week 1 holds 1 January; weeks start on Sunday.
                        return (d.DayOfYear - 1 + (int)new DateTime(d.Year, 1, 1).DayOfWeek) / 7 + 1;
                    case "h": case "hh": case "hour": return d.Hour;
                    case "n": case "mi": case "minute": return d.Minute;
                    case "s": case "ss": case "second": return d.Second;
                    // Parts such as dayofyear, weekday and millisecond are missing here and raise
                    // this error, though SQL Server accepts them.
                    default: throw new ArgumentException("Invalid parameter 1 specified for datepart.");
                }
            }
        }

        [SqliteFunction(Name = "LEN", Arguments = 1, FuncType = FunctionType.Scalar)]
        public class Len : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args[0] == null || args[0] is DBNull) return null;
                return Convert.ToString(args[0], CultureInfo.InvariantCulture).TrimEnd(' ').Length;
            }
        }

        [SqliteFunction(Name = "REPLICATE", Arguments = 2, FuncType = FunctionType.Scalar)]
        public class Replicate : SqliteFunction
        {
            public override object Invoke(object[] args)
            {
                if (args[0] == null || args[0] is DBNull || args[1] == null || args[1] is DBNull) return null;
                int n = Convert.ToInt32(args[1]);
                if (n < 0) return null;
                var sb = new System.Text.StringBuilder();
                for (int i = 0; i < n; i++) sb.Append(Convert.ToString(args[0]));
                return sb.ToString();
            }
        }
    }
}
