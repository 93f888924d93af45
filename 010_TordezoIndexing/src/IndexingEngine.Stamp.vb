Option Explicit On
Option Strict On

Imports EvmeVio

Partial Public Class IndexingEngine

    ''' <summary>
    ''' The DynaStamp of the data set's current row: its SolmelioStamp, the OLE Automation date (UTC)
    ''' that /index compares with the last run, as a date.
    ''' </summary>
    Private Shared Function GetDynaStampValue(ByVal dataSet As IDataSet) As Date
        Return Date.FromOADate(CDbl(dataSet.Section.Members.Item("SolmelioStamp").Value.CurrentValue))
    End Function

End Class
