' Declares a contract for rewriting a value in place by table and field name, and for updating
' through an OLE DB connection.
Option Strict On
Option Explicit On 
Imports System.Data.OleDb

<System.Runtime.InteropServices.ComVisible(False)> Public Interface ITranslator

    Function TranslateValue(ByVal TableName As String, ByVal FieldName As String, ByRef Value As String) As Boolean
    Function UpdateExternalIdValue(ByVal Connection As OleDbConnection) As Boolean

End Interface
