/*
 * Carries the result of an asynchronous publish call. The proxy builds these args from the raw
 * results array, any exception and the cancelled flag, and handlers of the delegate read Result.
 */
namespace Tordezo.Accounting.Packages.Wizard.com.tordezo.www {
    
    
    /// <remarks>
    /// The completion of PublishService.PublishPlugInAsync (the rest of the web reference's
    /// generated proxy, PublishService.cs).
    /// </remarks>
    public delegate void PublishPlugInCompletedEventHandler(object sender, PublishPlugInCompletedEventArgs e);
    
    /// <remarks/>
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class PublishPlugInCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        
        private object[] results;
        
        internal PublishPlugInCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        /// <remarks/>
        public string Result {
            get {
                // Before the array is touched, this rethrows the stored error, or throws if the
                // call was cancelled.
                this.RaiseExceptionIfNecessary();
                // The published string is the first element of the results array.
                return ((string)(this.results[0]));
            }
        }
    }
}
