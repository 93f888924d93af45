// Framework stand-in: the accounting application's filter utilities (ValraTro.CFilterUtils): the
// date periods its filters offer and the dates of each period. The stand-in's company keeps its
// books on the calendar year: its fiscal year is the calendar year, its fiscal quarters are the
// calendar quarters and its fiscal periods the months.
using System;
using System.Text.RegularExpressions;
using SyraLia;

namespace ValraTro
{
    public class CFilterUtilsClass : _CFilterUtils, CFilterUtils
    {
        static readonly DateListEnum[][] Groups =
        {
            new[] { DateListEnum.dlToday, DateListEnum.dlYesterday, DateListEnum.dlThisWeek, DateListEnum.dlThisMonth, DateListEnum.dlLastMonth },
            new[] { DateListEnum.dlThisQuarter, DateListEnum.dlThisYear, DateListEnum.dlLastYear },
            new[] { DateListEnum.dlThisFiscalPeriod, DateListEnum.dlThisFiscalQuarter, DateListEnum.dlThisFiscalYear, DateListEnum.dlLastFiscalYear },
            new[] { DateListEnum.dlUndefined, DateListEnum.dlCustom },
        };

        /// <summary>The periods, group by group, a separator between groups when asked; "All" first when asked.</summary>
        public VBA.Collection GetDateOptions(bool AddSeparators = false, bool ShowAllPeriodValue = true)
        {
            var options = new Tordezo.Stubs.Framework.CollectionClass();
            if (ShowAllPeriodValue)
                options.Add(new CDateOptionClass(DateListEnum.dlAll));
            for (int g = 0; g < Groups.Length; g++)
            {
                if (AddSeparators && g > 0)
                    options.Add(new CDateOptionClass(DateListEnum.dlSeparator));
                foreach (DateListEnum option in Groups[g])
                    options.Add(new CDateOptionClass(option));
            }
            return options;
        }

        /// <summary>
        /// The first and last day of the period; a custom range (or a period without dates) keeps
        /// the current dates.
        /// </summary>
        public void GetDates(DateListEnum DateListIndex, DateTime CurrentDateFrom, ref DateTime CurrentDateTo, ref DateTime DateFrom, ref DateTime DateTo)
        {
            DateTime today = DateTime.Today;
            DateTime month = new DateTime(today.Year, today.Month, 1);
            DateTime quarter = new DateTime(today.Year, (today.Month - 1) / 3 * 3 + 1, 1);
            DateTime year = new DateTime(today.Year, 1, 1);
            switch (DateListIndex)
            {
                case DateListEnum.dlToday: DateFrom = DateTo = today; break;
                case DateListEnum.dlYesterday: DateFrom = DateTo = today.AddDays(-1); break;
                case DateListEnum.dlThisWeek: DateFrom = today.AddDays(-(int)today.DayOfWeek); DateTo = DateFrom.AddDays(6); break;
                case DateListEnum.dlThisMonth: case DateListEnum.dlThisFiscalPeriod: DateFrom = month; DateTo = month.AddMonths(1).AddDays(-1); break;
                case DateListEnum.dlLastMonth: DateFrom = month.AddMonths(-1); DateTo = month.AddDays(-1); break;
                case DateListEnum.dlThisQuarter: case DateListEnum.dlThisFiscalQuarter: DateFrom = quarter; DateTo = quarter.AddMonths(3).AddDays(-1); break;
                case DateListEnum.dlThisYear: case DateListEnum.dlThisFiscalYear: DateFrom = year; DateTo = year.AddYears(1).AddDays(-1); break;
                case DateListEnum.dlLastYear: case DateListEnum.dlLastFiscalYear: DateFrom = year.AddYears(-1); DateTo = year.AddDays(-1); break;
                default: DateFrom = CurrentDateFrom; DateTo = CurrentDateTo; break;
            }
        }
    }

    /// <summary>
    /// A period of the list, named after its value ("dlThisFiscalYear" is "This fiscal year"); the
    /// undefined period is the range of dates typed by hand, "Custom range".
    /// </summary>
    public class CDateOptionClass : CDateOption
    {
        internal CDateOptionClass(DateListEnum option)
        {
            DateOption = option;
            string words = Regex.Replace(option == DateListEnum.dlUndefined ? "CustomRange" : option.ToString().Substring(2), "(?<=[a-z0-9])([A-Z])", " $1").ToLowerInvariant();
            Description = char.ToUpperInvariant(words[0]) + words.Substring(1);
        }

        public DateListEnum DateOption { get; private set; }
        public string Description { get; private set; }
    }
}
