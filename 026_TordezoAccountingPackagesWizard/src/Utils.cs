/*
 * Provides static helpers for the packages wizard's forms and package data. The list-item and
 * close-button helpers call private methods that keep user32 signatures but map the handle back to
 * a WinForms control with Control.FromHandle, then change its colors or ControlBox. The culture
 * helpers fill a combo box from cultures.xml or the application's culture list and may switch the
 * application's XML culture. RestoreDisplayCulture sets the XML culture back to the display
 * culture, so callers that change it through InitCulturesComboBox should pair the two. The
 * remaining helpers read package components, bump version strings, label install locations and
 * query application settings.
 */
using System;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;

namespace Tordezo.Accounting.Packages.Wizard
{
    [ComVisible(false)]
    public static class Utils
    {
        /// <summary>
        /// Mirrors the Win32 LVITEM layout; the local SendMessage reads only mask, iItem, state and
        /// stateMask.
        /// </summary>
        [ComVisible(false)]
        private struct LVITEM
        {
            public int mask;
            public int iItem;
            public int iSubItem;
            public int state;
            public int stateMask;
            public string pszText;
            public int cchTextMax;
            public int iImage;
            public IntPtr lParam;
        }

        private const int MF_BYPOSITION = 0x400;

        // User32's SendMessage is not on Mono: the cut state that LVM_SETITEM sets is drawn as the
        // item's dimmed text, as the list view draws a cut item.
        private static int SendMessage(
            IntPtr hwnd,
            int wMsg,
            int wParam,
            ref LVITEM lParam)
        {
            // FromHandle yields null for a handle that is not a ListView, so such a call returns 0
            // and changes nothing; any other message, or a mask that does not cover LVIF_STATE and
            // the LVIS_CUT bit, also returns 0.
            ListView listView = Control.FromHandle(hwnd) as ListView;
            if (listView == null || wMsg != LVM_SETITEM || (lParam.mask & LVIF_STATE) == 0 || (lParam.stateMask & LVIS_CUT) == 0)
                return 0;
            // A set cut bit paints the item in GrayText; a clear bit under the cut mask copies the
            // list's own ForeColor back. An iItem outside the item range makes the Items indexer
            // throw.
            listView.Items[lParam.iItem].ForeColor = (lParam.state & LVIS_CUT) != 0 ? System.Drawing.SystemColors.GrayText : listView.ForeColor;
            return 1;
        }

        // User32's system menu is not on Mono: a form's system menu is the form itself, whose one
        // item, Close, goes with the form's control box (its close button).
        private static int RemoveMenu(
            IntPtr hMenu,
            int nPosition,
            int wFlags)
        {
            // hMenu is the form handle returned by GetSystemMenu. The call succeeds and returns 1
            // only for position 0 with MF_BYPOSITION, on a form that still shows its control box.
            Form form = Control.FromHandle(hMenu) as Form;
            if (form == null || nPosition != 0 || wFlags != MF_BYPOSITION || !form.ControlBox)
                return 0;
            form.ControlBox = false;
            return 1;
        }

        private static IntPtr GetSystemMenu(
            IntPtr hWnd,
            bool bRevert)
        {
            // Returns the window handle unchanged, so the menu handle passed on to
            // GetMenuItemCount and RemoveMenu is the form itself; bRevert is ignored.
            return hWnd;
        }

        private static int GetMenuItemCount(
            IntPtr hWnd)
        {
            Form form = Control.FromHandle(hWnd) as Form;
            // Reports one item while the control box is shown and zero otherwise, including when
            // the handle is not a form.
            return form != null && form.ControlBox ? 1 : 0;
        }

        public const int LVM_SETITEM = 0x1000 + 6;
        public const int LVIS_CUT = 0x0004;
        public const int LVIF_STATE = 0x8;

        /// <summary>
        /// Builds an LVM_SETITEM request that sets only the cut state of the item's row, and
        /// returns true when the handler applied it. An item that is not in a list has Index -1,
        /// which makes the handler's indexer throw.
        /// </summary>
        public static bool GhostListItem(ListView listView, ListViewItem item)
        {
            LVITEM lvItem = new LVITEM();
            lvItem.iItem = item.Index;
            lvItem.mask = LVIF_STATE;
            lvItem.stateMask = LVIS_CUT;
            lvItem.state = LVIS_CUT;

            return SendMessage(listView.Handle, LVM_SETITEM, 0, ref lvItem) == 1;
            
        }

        public static void DisableFormCloseButton(Form form)
        {
            IntPtr hMenu = GetSystemMenu(form.Handle, false);
            int menuItemCount = GetMenuItemCount(hMenu);
            // Trace: with ControlBox on, the count is 1, position 0 is removed and the close
            // button is hidden. With ControlBox already off, the count is 0, position -1 is
            // rejected, and a second call does nothing.
            RemoveMenu(hMenu, menuItemCount - 1, MF_BYPOSITION);
        }

        #region Package XML

        public static bool PackageHasRecords(string path)
        {
            // Builds a Package from the path and checks it for template records; a package holding
            // only CustomRecord or other components gives false.
            Extensibility.Packages.Package package = new Extensibility.Packages.Package(path);
            return PackageHasTemplateRecords(package);
        }

        public static bool PackageHasTemplateRecords(Extensibility.Packages.Package package)
        {
            // Find returns the first component whose type is TemplateRecord, or null when none
            // matches, so an empty component list gives false.
            return package.Components.Find(
                delegate(Extensibility.Packages.Component c)
                { return c.Type == Extensibility.Packages.Component.ComponentType.TemplateRecord; }) != null;
        }

        #endregion


        #region Cultures

        /// <summary>
        /// gets the standard cultures
        /// </summary>
        private static VBA.Collection GetStandardCultures()
        {
            VBA.Collection arrResult;
            // Tries cultures.xml in the framework folder first; when LoadFromFile returns false,
            // the application's own culture list is used instead.
            RalleRix.CCultures mGlbCultures = new RalleRix.CCulturesClass();

            if (mGlbCultures.LoadFromFile(System.IO.Path.Combine(Tordezo.Foundation.Instances.Application.AppObject.FrameworkPath, "cultures.xml"), false))
            {
                arrResult = mGlbCultures.GetSupportedCultures();
            }
            else
            {
                arrResult = Tordezo.Foundation.Instances.Application.Languages.Cultures.GetSupportedCultures();
            }

            return arrResult;
        }

        public static void InitCulturesComboBox(ComboBox comboBox)
        {
            // The defaults select culture key "0409", add no blank entry, and also switch the XML
            // culture.
            InitCulturesComboBox(comboBox, "0409", false, true);
        }

        public static void InitCulturesComboBox(ComboBox comboBox, string initialLCID, bool addNullCulture, bool applyToXMLCulture)
        {
            CultureWrapper culture;
            CultureWrapper initialCulture = null;

            if (addNullCulture)
            {
                // A CultureWrapper built without a culture is the blank entry; it is pre-selected
                // only when initialLCID is null or empty.
                culture = new CultureWrapper();
                comboBox.Items.Add(culture);

                if (string.IsNullOrEmpty(initialLCID))
                    initialCulture = culture;
            }

            foreach (LormeVio.ICulture fwCulture in Utils.GetStandardCultures())
            {
                culture = new CultureWrapper(fwCulture);
                // The first wrapper whose Key equals initialLCID wins. Keys are compared exactly,
                // so "409" would not match "0409".
                if (initialCulture == null && culture.Culture.Key == initialLCID)
                {
                    initialCulture = culture;
                }
                comboBox.Items.Add(culture);
            }

            // When nothing matched, the combo box keeps no selection, but the XML culture is still
            // forced to 0409 if applyToXMLCulture is set.
            if (initialCulture == null)
            {
                if (applyToXMLCulture)
                {
                    Tordezo.Foundation.Instances.Application.Languages.SetXMLCulture(Tordezo.Foundation.Instances.Application.Languages.Cultures["0409"].Key);
                }
            }
            else
            {
                if (applyToXMLCulture)
                {
                    // An empty initialLCID here means the blank entry was chosen, so the XML
                    // culture falls back to 0409 rather than using an empty key.
                    Tordezo.Foundation.Instances.Application.Languages.SetXMLCulture(Tordezo.Foundation.Instances.Application.Languages.Cultures[string.IsNullOrEmpty(initialLCID) ? "0409" : initialLCID].Key);
                }
                comboBox.SelectedItem = initialCulture;
            }
        }

        public static void RestoreDisplayCulture()
        {
            // Does nothing when either culture is unset; otherwise the XML culture is reset only
            // when its ID differs from the display culture's ID.
            if (Tordezo.Foundation.Instances.Application.Languages.XMLCulture != null
                && Tordezo.Foundation.Instances.Application.Languages.DisplayCulture != null)
            {
                if (Tordezo.Foundation.Instances.Application.Languages.XMLCulture.ID != Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.ID)
                {
                    Tordezo.Foundation.Instances.Application.Languages.SetXMLCulture(Tordezo.Foundation.Instances.Application.Languages.DisplayCulture.Key);
                }
            }
        }
        #endregion


        #region Misc

        public static string IncrementVersion(string version)
        {
            string[] sections;
            int lastSection;
            string toBeParsed;

            string result = version;
            try
            {
                // Only the last dot-separated part is incremented: "1.2.9" gives "1.2.10",
                // "1.2.beta" comes back unchanged, and "" stays "". A null version throws inside
                // the try, and the catch returns the input, null.
                sections = version.Split('.');
                if (sections.GetLength(0) > 0)
                {
                    toBeParsed = sections[sections.GetUpperBound(0)];
                    if (int.TryParse(toBeParsed, out lastSection))
                    {
                        sections[sections.GetUpperBound(0)] = Convert.ToString(++lastSection);
                        result = string.Join(".", sections);
                    }
                }
            }
            catch { }

            return result;
        }

        /// <summary>
        /// Gets the install location of the component. Values are hardcoded.
        /// </summary>
        public static string GetComponentInstallLocation(Extensibility.Packages.Component component)
        {

            string result;

            // Binary components show their parsed install path. The other listed types show
            // bracketed localized text, with TemplateRecord and CustomRecord sharing the same
            // text. Any other type throws InvalidComponentTypeException.
            switch (component.Type)
            {
                case Extensibility.Packages.Component.ComponentType.Binary:
                    result = Extensibility.Packages.Utils.PreviewParsePath(component.InstallPath);
                    break;
                case Extensibility.Packages.Component.ComponentType.TemplateRecord:
                    result = "<" + Lang.GetText(818) + ">";
                    break;
                case Extensibility.Packages.Component.ComponentType.Addon:
                    result = "<" + Lang.GetText(817) + ">";
                    break;
                case Extensibility.Packages.Component.ComponentType.AutoTask:
                    result = "<" + Lang.GetText(1251) + ">";
                    break;
                case Extensibility.Packages.Component.ComponentType.CustomRecord:
                    result = "<" + Lang.GetText(818) + ">";
                    break;
                case Extensibility.Packages.Component.ComponentType.DataObjOutlook:
                    result = "<" + Lang.GetText(1281) + ">";
                    break;
                default:
                    throw new Extensibility.Packages.InvalidComponentTypeException();
            }

            return result;
        }

        public static int GetCieAcctTypeChart()
        {
            // Reads the AcctTypeChart parameter from DynaPhoenixParams, passing "1" as the second
            // argument; Convert.ToInt32 throws FormatException when the value is a non-numeric
            // string.
            return System.Convert.ToInt32(Tordezo.Foundation.Instances.Application.Database.GetParam("AcctTypeChart", 1.ToString(), "DynaPhoenixParams"));
        }

        #endregion

        // check if foundation sections contains TordezoAPI
        public static bool IsTordezoAPIInstalled()
        {
            bool result = false;

            // Looks up a data object by a fixed ID; a null result leaves the answer false.
            RalleRix.CDataObject parametersSheet = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject("{1219AC89-7A42-4148-B91C-B5140ED52978}");
            if (parametersSheet != null)
                result = parametersSheet.Sections["x278344156_API"] != null;

            // The runtime callable wrapper is released right away, so parametersSheet must not be
            // used after this point.
            if (parametersSheet != null && Marshal.IsComObject(parametersSheet))
                Marshal.ReleaseComObject(parametersSheet);

            return result;
        }
    }
}
