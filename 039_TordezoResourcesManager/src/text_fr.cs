/*
 * Exposes the strings of the text-fr resources embedded in this assembly as static properties,
 * mirroring text_en key for key. It keeps its own ResourceManager and its own Culture setting,
 * separate from text_en. Each read calls GetString with the property's literal key and the current
 * Culture value. Nothing is cached beyond the manager itself.
 */
using System.Text;

namespace Tordezo.Resources.Manager
{
    /// <summary>
    /// These attributes make the debugger step over the getters by default and mark the class as
    /// tool-produced for analyzers.
    /// </summary>
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    [global::System.Runtime.CompilerServices.CompilerGeneratedAttribute()]
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "2.0.0.0")]
    class text_fr
    {

        /// <summary>
        /// Separate from text_en's field, so creating one class's manager never loads the other
        /// class's resources.
        /// </summary>
        private static global::System.Resources.ResourceManager resourceMan;

        /// <summary>
        /// Null unless Culture is set, in which case lookups follow the thread's CurrentUICulture;
        /// assigning text_en.Culture leaves this field untouched.
        /// </summary>
        private static global::System.Globalization.CultureInfo resourceCulture;

        /// <summary>
        /// Every member is static, so the internal constructor serves no lookup; creating an
        /// instance exposes nothing.
        /// </summary>
        [global::System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")]
        internal text_fr()
        {
        }

        /// <summary>
        /// Lazily builds the manager over the "Tordezo.Resources.Manager.text-fr" resources in this
        /// assembly. There is no lock, so two threads arriving first may each build one; the last
        /// assignment wins and both behave alike.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if ((object.ReferenceEquals(resourceMan, null)))
                {
                    // The base name must match the embedded resources' manifest name exactly,
                    // hyphen included. When it does not, the error appears only at the first
                    // GetString, as MissingManifestResourceException.
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("Tordezo.Resources.Manager.text-fr", typeof(text_fr).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        /// <summary>
        /// Applies to every string property of text_fr only; text_en keeps its own value.
        /// </summary>
        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get
            {
                // Returns the stored value, null included, without substituting the current UI
                // culture.
                return resourceCulture;
            }
            set
            {
                // Accepts any value without checks; null brings back lookup by the thread's
                // CurrentUICulture, and a culture without its own satellite falls back through its
                // parents to the neutral text-fr set.
                resourceCulture = value;
            }
        }

        internal static string About
        {
            get
            {
                // In every property below, the literal passed to GetString is the key; when the
                // key is missing, null comes back instead of an exception.
                return ResourceManager.GetString("About", resourceCulture);
            }
        }

        internal static string AboutLegalNotice
        {
            get
            {
                return ResourceManager.GetString("AboutLegalNotice", resourceCulture);
            }
        }

        internal static string AllControls
        {
            get
            {
                return ResourceManager.GetString("AllControls", resourceCulture);
            }
        }

        internal static string AllLanguages
        {
            get
            {
                return ResourceManager.GetString("AllLanguages", resourceCulture);
            }
        }

        internal static string Cancel
        {
            get
            {
                return ResourceManager.GetString("Cancel", resourceCulture);
            }
        }

        internal static string Clipboard
        {
            get
            {
                return ResourceManager.GetString("Clipboard", resourceCulture);
            }
        }

        internal static string Close
        {
            get
            {
                return ResourceManager.GetString("Close", resourceCulture);
            }
        }

        internal static string CollapseNode
        {
            get
            {
                return ResourceManager.GetString("CollapseNode", resourceCulture);
            }
        }

        internal static string Control
        {
            get
            {
                return ResourceManager.GetString("Control", resourceCulture);
            }
        }

        internal static string Copy
        {
            get
            {
                return ResourceManager.GetString("Copy", resourceCulture);
            }
        }

        internal static string CriticalErrorCaption
        {
            get
            {
                // Replacer reads this same key by name as the caption of the box that shows
                // exceptions from its click handlers.
                return ResourceManager.GetString("CriticalErrorCaption", resourceCulture);
            }
        }

        internal static string Delete
        {
            get
            {
                return ResourceManager.GetString("Delete", resourceCulture);
            }
        }

        internal static string DestinationLangauges
        {
            get
            {
                // Keys are compared case-sensitively by default, so the resource entry must be
                // named exactly "DestinationLangauges".
                return ResourceManager.GetString("DestinationLangauges", resourceCulture);
            }
        }

        internal static string DontCopyOver
        {
            get
            {
                return ResourceManager.GetString("DontCopyOver", resourceCulture);
            }
        }

        internal static string ExpendNode
        {
            get
            {
                return ResourceManager.GetString("ExpendNode", resourceCulture);
            }
        }

        internal static string File
        {
            get
            {
                return ResourceManager.GetString("File", resourceCulture);
            }
        }

        internal static string FileFilter
        {
            get
            {
                return ResourceManager.GetString("FileFilter", resourceCulture);
            }
        }

        internal static string Find
        {
            get
            {
                return ResourceManager.GetString("Find", resourceCulture);
            }
        }

        internal static string FindAndReplace
        {
            get
            {
                // Replacer requests this key by name for its window title on load.
                return ResourceManager.GetString("FindAndReplace", resourceCulture);
            }
        }

        internal static string FindNext
        {
            get
            {
                return ResourceManager.GetString("FindNext", resourceCulture);
            }
        }

        internal static string FindOptions
        {
            get
            {
                // Replacer's load handler requests this key and FindWhat, LookIn, ReplaceBy,
                // MatchCase, MatchWholeWord, FindNext, Replace and ReplaceAll by these exact
                // names. A key missing from the resources leaves its control with no caption.
                return ResourceManager.GetString("FindOptions", resourceCulture);
            }
        }

        internal static string FindWhat
        {
            get
            {
                return ResourceManager.GetString("FindWhat", resourceCulture);
            }
        }

        internal static string Help
        {
            get
            {
                return ResourceManager.GetString("Help", resourceCulture);
            }
        }

        internal static string HideLeavesOption
        {
            get
            {
                return ResourceManager.GetString("HideLeavesOption", resourceCulture);
            }
        }

        internal static string Langage
        {
            get
            {
                return ResourceManager.GetString("Langage", resourceCulture);
            }
        }

        internal static string LanguageConfiguration
        {
            get
            {
                return ResourceManager.GetString("LanguageConfiguration", resourceCulture);
            }
        }

        internal static string LookIn
        {
            get
            {
                return ResourceManager.GetString("LookIn", resourceCulture);
            }
        }

        internal static string MassTransfert
        {
            get
            {
                return ResourceManager.GetString("MassTransfert", resourceCulture);
            }
        }

        internal static string MatchCase
        {
            get
            {
                return ResourceManager.GetString("MatchCase", resourceCulture);
            }
        }

        internal static string MatchWholeWord
        {
            get
            {
                return ResourceManager.GetString("MatchWholeWord", resourceCulture);
            }
        }

        internal static string NoRows
        {
            get
            {
                return ResourceManager.GetString("NoRows", resourceCulture);
            }
        }

        internal static string OccurencesReplaced
        {
            get
            {
                // Replacer formats this value with the replaced count as argument 0, so any
                // literal brace must be doubled to avoid a FormatException.
                return ResourceManager.GetString("OccurencesReplaced", resourceCulture);
            }
        }

        internal static string Ok
        {
            get
            {
                return ResourceManager.GetString("Ok", resourceCulture);
            }
        }

        internal static string OnlyInLanguage
        {
            get
            {
                return ResourceManager.GetString("OnlyInLanguage", resourceCulture);
            }
        }

        internal static string Open
        {
            get
            {
                return ResourceManager.GetString("Open", resourceCulture);
            }
        }

        internal static string OpenFileCaption
        {
            get
            {
                return ResourceManager.GetString("OpenFileCaption", resourceCulture);
            }
        }

        internal static string OpenFileErrorCaption
        {
            get
            {
                return ResourceManager.GetString("OpenFileErrorCaption", resourceCulture);
            }
        }

        internal static string OpenFileErrorMsg
        {
            get
            {
                return ResourceManager.GetString("OpenFileErrorMsg", resourceCulture);
            }
        }

        internal static string OpenFileXmlErrorCaption
        {
            get
            {
                return ResourceManager.GetString("OpenFileXmlErrorCaption", resourceCulture);
            }
        }

        internal static string OpenFileXmlErrorMsg
        {
            get
            {
                return ResourceManager.GetString("OpenFileXmlErrorMsg", resourceCulture);
            }
        }

        internal static string Options
        {
            get
            {
                return ResourceManager.GetString("Options", resourceCulture);
            }
        }

        internal static string Paste
        {
            get
            {
                return ResourceManager.GetString("Paste", resourceCulture);
            }
        }

        internal static string ProgramName
        {
            get
            {
                // Replacer requests this key as the caption of its not-found and replaced-count
                // message boxes.
                return ResourceManager.GetString("ProgramName", resourceCulture);
            }
        }

        internal static string ReloadFileForModification
        {
            get
            {
                return ResourceManager.GetString("ReloadFileForModification", resourceCulture);
            }
        }

        internal static string Replace
        {
            get
            {
                return ResourceManager.GetString("Replace", resourceCulture);
            }
        }

        internal static string ReplaceAll
        {
            get
            {
                return ResourceManager.GetString("ReplaceAll", resourceCulture);
            }
        }

        internal static string ReplaceBy
        {
            get
            {
                return ResourceManager.GetString("ReplaceBy", resourceCulture);
            }
        }

        internal static string RowCount
        {
            get
            {
                return ResourceManager.GetString("RowCount", resourceCulture);
            }
        }

        internal static string Save
        {
            get
            {
                return ResourceManager.GetString("Save", resourceCulture);
            }
        }

        internal static string SaveAs
        {
            get
            {
                return ResourceManager.GetString("SaveAs", resourceCulture);
            }
        }

        internal static string SaveChangesQuestion
        {
            get
            {
                return ResourceManager.GetString("SaveChangesQuestion", resourceCulture);
            }
        }

        internal static string SavingErrorCaption
        {
            get
            {
                return ResourceManager.GetString("SavingErrorCaption", resourceCulture);
            }
        }

        internal static string SavingErrorMsg
        {
            get
            {
                return ResourceManager.GetString("SavingErrorMsg", resourceCulture);
            }
        }

        internal static string SelectAtLeastOneLang
        {
            get
            {
                return ResourceManager.GetString("SelectAtLeastOneLang", resourceCulture);
            }
        }

        internal static string SelectFrom
        {
            get
            {
                return ResourceManager.GetString("SelectFrom", resourceCulture);
            }
        }

        internal static string SelectTo
        {
            get
            {
                return ResourceManager.GetString("SelectTo", resourceCulture);
            }
        }

        internal static string SourceLanguage
        {
            get
            {
                return ResourceManager.GetString("SourceLanguage", resourceCulture);
            }
        }

        internal static string TextWasNotFound
        {
            get
            {
                // Replacer formats this value with the search text as argument 0, so it follows
                // the same brace rule as OccurencesReplaced.
                return ResourceManager.GetString("TextWasNotFound", resourceCulture);
            }
        }

        internal static string Tool
        {
            get
            {
                return ResourceManager.GetString("Tool", resourceCulture);
            }
        }

        internal static string TranslatedControlsOnly
        {
            get
            {
                return ResourceManager.GetString("TranslatedControlsOnly", resourceCulture);
            }
        }

        internal static string UnrecognizedLanguage
        {
            get
            {
                // The manager is asked again on each read, so a Culture change takes effect on the
                // very next access to any property.
                return ResourceManager.GetString("UnrecognizedLanguage", resourceCulture);
            }
        }
    }
}
