/*
 * Represents one package step that is read from and written to XML and can be run against a
 * database connection. The XML methods map the Type attribute and the element's text to the type
 * and content fields. Execute runs the content as SQL for the script type and reports the result
 * through ErrorCode and ErrorMessage, which it resets on every call.
 */
using System;
using System.Xml;
using Tordezo.Core;

using SysaFen;

using Tordezo.Foundation;

namespace Tordezo.Extensibility.Packages
{
    public sealed class Action : IXmlSerializable
    {
        /// <summary>
        /// Stored as a byte in XML. Execute handles only SQLScript, so any other value read from
        /// XML makes it return false.
        /// </summary>
        [Flags]
        public enum ActionType : byte
        {
            SQLScript = 1
        };

        private ActionType _actionType = ActionType.SQLScript;
        private string _content = String.Empty;

        private string _errorMessage = String.Empty;
        private int _errorCode = 0;

        #region Xml Serialization

        void IXmlSerializable.XmlDeserialize( XmlElement element )
        {
            foreach ( XmlAttribute attribute in element.Attributes )
            {
                switch ( attribute.Name )
                {
                    case "Type" :
                        // The attribute must be a decimal number from 0 to 255, or Convert.ToByte
                        // throws. Nothing checks the value against the enum.
                        _actionType = (ActionType) Convert.ToByte( attribute.Value );
                        break;
                }

                // Content is read only when the element has exactly one child node, such as the
                // CDATA section written by XmlSerialize. Surrounding whitespace is trimmed.
                if (element.ChildNodes.Count == 1)
                    _content = element.ChildNodes.Item(0).InnerText.Trim();
            }
        }

        XmlElement IXmlSerializable.XmlSerialize( XmlElement element )
        {
            element.SetAttribute( "Type", Convert.ToString( (byte) _actionType ) );

            element.AppendChild(element.OwnerDocument.CreateCDataSection(_content));

            return element;
        }

        public ActionType Type
        {
            get { return _actionType; }
            set { _actionType = value; }
        }

        public string Content
        {
            get{return _content;}
            set{_content=value;}
        }

        #endregion

        public string ErrorMessage{get{return _errorMessage;}}
        public int ErrorCode{get{return _errorCode;}}

        /// <summary>
        /// Returns true for any SQL script, even one that failed, so callers must check ErrorCode,
        /// which stays 0 only on success.
        /// </summary>
        public bool Execute(CConnection connection)
        {
            _errorCode = 0;
            _errorMessage = String.Empty;
            switch(_actionType)
            {
                case ActionType.SQLScript:
                    int recordsAffected = 0;
                    int adoStatus = 0;
                    try
                    {
                        connection.Execute(_content,ref recordsAffected, ref adoStatus, 30, null, true);
                    }
                    catch(Exception e)
                    {
                        _errorMessage = e.Message;
                        _errorCode = -1;
                    }
                    // Provider errors are merged after any exception. The last error's number wins
                    // and a zero number becomes -1. For example, errors 547 then 0 with
                    // descriptions A and B give code -1 and message "A; B".
                    if (connection.Errors != null && connection.Errors.Count > 0)
                    {
                        foreach(CError error in connection.Errors)
                        {
                            if (error.ErrorNumber == 0)
                                _errorCode = -1;
                            else
                                _errorCode = error.ErrorNumber;
								
                            if (String.IsNullOrEmpty(_errorMessage))
                                _errorMessage = error.Description;
                            else
                                _errorMessage += "; " + error.Description;
                        }
                    }
                    return true;
                default:
                    break;
            }
            return false;
        }
    }
}
