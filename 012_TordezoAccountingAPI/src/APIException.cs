/*
 * Defines the exceptions the API raises, all derived from APIException and hidden from COM. Each
 * subclass overrides Message with fixed text instead of passing a message to the base constructor.
 * ScriptErrorException wraps the message it is given in a fixed sentence.
 */
using System;
using System.Runtime.InteropServices;

namespace Tordezo.Accounting.API
{
    /// <summary>
    /// A common base, so callers can catch every API failure with one clause.
    /// </summary>
    [ComVisible(false)]
    public class APIException : Exception
    {
        public APIException():
            base()
        { }
    }

    [ComVisible(false)]
    public class FrameworkNotInitializedException : APIException
    {
        public override string Message
        {
            get { return "The framework must be initialized to perform this operation."; }
        }

        public FrameworkNotInitializedException():
            base()
        { }
    }
    [ComVisible(false)]
    public class ConnectionNotInitializedException : APIException
    {
        public override string Message
        {
            get { return "A database connection is required to perform this operation."; }
        }
        public ConnectionNotInitializedException():
            base()
        { }
    }
    [ComVisible(false)]
    public class InvalidAPIAddinException : APIException
    {
        public override string Message
        {
            get { return "The Tordezo API Add-in must be installed in the target database to perform this operation."; }
        }
        public InvalidAPIAddinException():
            base()
        { }
    }
    [ComVisible(false)]
    public class InvalidAPIKeyException : APIException
    {
        public override string Message
        {
            get { return "The Tordezo API key you have provided does not exist in the target database to perform this operation."; }
        }
        public InvalidAPIKeyException():
            base()
        { }
    }
    [ComVisible(false)]
    public class ScriptErrorException : APIException
    {
        /// <summary>
        /// Holds the detail given to the constructor; it may be null.
        /// </summary>
        private string _message     = null;

        public ScriptErrorException(string message):
            base()
        {
            _message = message;
        }

        public override string Message
        {
            // For example, the message "No script to run" reads "An error occured while trying to
            // execute the API script: No script to run."; a null message leaves nothing between
            // the colon and the period.
            get { return "An error occured while trying to execute the API script: " + _message + "."; }
        }
    }
}
