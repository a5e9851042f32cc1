Imports System.Data.OleDb

''' <summary>
''' Reads worksheets of the return workbook into tables.
''' </summary>
Public Class DataFunctions

    ''' <summary>
    ''' Runs SQL against the workbook the way Validate.ChkValidExcelFile does, with the first row
    ''' as column names, and returns the rows as a table named TableName.
    ''' </summary>
    Public Function LoadData(ByVal file As String, ByVal SQL As String, ByVal TableName As String) As DataTable
        Dim ds As New DataSet
        Dim conn As New OleDbConnection
        Dim da As New OleDbDataAdapter

        conn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" + file + ";Extended Properties=" + ControlChars.Quote + "Excel 8.0;HDR=YES;IMEX=1;" + ControlChars.Quote + ";Persist Security Info=False"
        conn.Open()
        da.SelectCommand = New OleDbCommand(SQL, conn)
        da.Fill(ds, TableName)
        conn.Close()
        Return ds.Tables(TableName)
    End Function

End Class
