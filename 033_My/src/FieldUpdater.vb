' Translates the values of one column of one table in place over an OLE DB connection.
' UpdateRecords first uses FieldExists to check that the column can be selected. It then reads
' every matching value into a DataSet and, for each non-empty value the ITranslator accepts, runs
' an UPDATE keyed on the old value that writes the new value with a mark in front. A second pass
' takes the mark off each value written. Progress is raised once per row read, and all these steps
' use the table, field and criteria fields.
Imports System.Data.OleDb
Imports Tordezo.Foundation.Instances
Imports RalleRix

<System.Runtime.InteropServices.ComVisible(False)> _
Public Class FieldUpdater

    Private _tableName As String
    Private _fieldName As String
    ''' <summary>
    ''' Raw SQL text placed after WHERE; when it is Nothing or empty, every row of the table is
    ''' read.
    ''' </summary>
    Private _criterias As String

    ' Put before each value written, so that no later row's WHERE matches a row already translated.
    Private Const TranslatedMark As String = "~"

    ''' <summary>
    ''' Raised once per row read, with the share done so far, reaching 100 on the last row.
    ''' </summary>
    Public Event Progress(ByVal Percentage As Integer)

    Public Sub New(ByVal TableName As String, ByVal FieldName As String, Optional ByVal Criterias As String = Nothing)

        With Me
            _tableName = TableName
            _fieldName = FieldName
            _criterias = Criterias
        End With

    End Sub

    Public Property TableName() As String

        Get
            Return _tableName
        End Get
        Set(ByVal Value As String)
            _tableName = Value
        End Set

    End Property

    Public Property FieldName() As String

        Get
            Return _fieldName
        End Get
        Set(ByVal Value As String)
            _fieldName = Value
        End Set

    End Property

    Public Property Criterias() As String

        Get
            Return _criterias
        End Get
        Set(ByVal Value As String)
            _criterias = Value
        End Set

    End Property

    ''' <summary>
    ''' Both branches return True, so the result does not show whether the field existed; a failed
    ''' row update is logged as a warning and the loop goes on.
    ''' </summary>
    Public Function UpdateRecords(ByVal Connection As OleDbConnection, ByVal Translator As ITranslator) As Boolean

        Dim i As Integer = 0
        Dim strselectcmd As String
        Dim TotalRows As Integer
        Dim OriginalValue As String = String.Empty
        Dim TranslatedValues As New List(Of String)

        If FieldExists(Connection) Then

            ' In VB, Nothing compares equal to String.Empty, so the default Criterias value takes
            ' this branch.
            If _criterias = String.Empty Then
                strselectcmd = "SELECT [" + FieldName + "] FROM [" + TableName + "]"
            Else
                strselectcmd = "SELECT [" + FieldName + "] FROM [" + TableName + "] WHERE " + _criterias
            End If
            Using adapter As New OleDbDataAdapter(strselectcmd, Connection)
                Using dsnew As New DataSet
                    adapter.Fill(dsnew, TableName)
                    TotalRows = dsnew.Tables(0).Rows.Count
                    For Each row As DataRow In dsnew.Tables(0).Rows
                        ' make progress percentage calculation
                        i += 1
                        ' For 3 rows the event gets 33, 67 and 100, since CInt rounds 33.33 and
                        ' 66.67; with no rows the loop body never runs, so there is no division by
                        ' zero.
                        RaiseEvent Progress(CInt(i / TotalRows * 100))
                        If Not Convert.IsDBNull(row(FieldName)) Then
                            ' get the original value of the field
                            OriginalValue = CStr(row(FieldName))
                            ' check if the original value is non-empty
                            If Not String.IsNullOrEmpty(OriginalValue) Then
                                ' ok so far; call the translator to get an updated value
                                If Translator.TranslateValue(_tableName, _fieldName, OriginalValue) Then
                                    ' command to execute
                                    Dim innercommand As OleDbCommand = Connection.CreateCommand()
                                    ' OriginalValue is tested again after the translator call; in
                                    ' this form only the WHERE parameter is bound.
                                    If String.IsNullOrEmpty(OriginalValue) Then
                                        innercommand.CommandText = "UPDATE [" + TableName + "] SET [" + FieldName + "]=NULL WHERE [" + FieldName + "]=?"
                                    Else
                                        innercommand.CommandText = "UPDATE [" + TableName + "] SET [" + FieldName + "]=? WHERE [" + FieldName + "]=?"
                                        ' OLE DB binds ? markers by position, so the SET value
                                        ' must be added before the WHERE value added below.
                                        With innercommand.Parameters.Add(New OleDbParameter("NewValue", TranslatedMark + OriginalValue))
                                            .DbType = DbType.String
                                            .Direction = ParameterDirection.Input
                                        End With
                                        ' Writing value V puts the mark plus V into every row
                                        ' whose field equals the value read, so a later row in the
                                        ' DataSet holding that same value updates nothing, and its
                                        ' repeat entry in this list also matches nothing in the
                                        ' second pass.
                                        TranslatedValues.Add(OriginalValue)
                                    End If
                                    ' add where clause
                                    With innercommand.Parameters.Add(New OleDbParameter("OriginalValue", CStr(row(FieldName))))
                                        .DbType = DbType.String
                                        .Direction = ParameterDirection.Input
                                    End With
                                    ' execute it now
                                    Try
                                        innercommand.ExecuteNonQuery()
                                    Catch ex As Exception
                                        Application.AppObject.LogEvent("Tordezo.Accounting.DemoUpdater.Fieldupdater::UpdateRecords: update query failed for field (" + TableName + "." + FieldName + ") with message: " + ex.Message, EventTypeEnum.etWarning)
                                    Finally
                                        innercommand.Dispose()
                                    End Try
                                    innercommand = Nothing

                                End If
                            End If
                        End If
                    Next
                End Using
            End Using
            ' Once every row is done, the mark is taken off the values written.
            For Each TranslatedValue As String In TranslatedValues
                ' These updates are not inside a Try, so an error here reaches the caller instead
                ' of being logged.
                Using markcommand As OleDbCommand = Connection.CreateCommand()
                    markcommand.CommandText = "UPDATE [" + TableName + "] SET [" + FieldName + "]=? WHERE [" + FieldName + "]=?"
                    markcommand.Parameters.Add(New OleDbParameter("NewValue", TranslatedValue))
                    markcommand.Parameters.Add(New OleDbParameter("MarkedValue", TranslatedMark + TranslatedValue))
                    markcommand.ExecuteNonQuery()
                End Using
            Next
            Return True
        Else
            Return True
        End If

    End Function

    Public Function FieldExists(ByVal Connection As OleDbConnection) As Boolean

        Try
            Using cmd As OleDbCommand = Connection.CreateCommand()
                ' WHERE 1=0 returns no rows, so the command succeeds only when the table and
                ' column resolve; any exception is taken to mean the field does not exist.
                cmd.CommandText = "SELECT [" + _fieldName + "] FROM [" + _tableName + "] WHERE 1=0"
                ' unlimited command timeout
                cmd.CommandTimeout = 0
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch exc As Exception
            Return False
        End Try

    End Function

End Class
