' Stand-in for the Jet 4.0 OLE DB provider that reads Excel workbooks: Mono has no OLE DB at all.
' Declared in the global namespace, so that it takes the place of System.Data.OleDb in the files
' that import it. It reads the workbook with ExcelDataReader and keeps to what the code asks of
' Jet: "Data Source" and HDR=YES/NO from the connection string (HDR=NO names the columns F1, F2,
' ...), SELECT * and SELECT top N * FROM [Sheet$], every cell as text (IMEX=1), empty cells as
' DBNull and no wholly empty rows at the end.
Imports System.Globalization
Imports System.IO
Imports System.Text.RegularExpressions
Imports ExcelDataReader

Public Class OleDbConnection
    Public Property ConnectionString As String

    Public Sub Open()
    End Sub

    Public Sub Close()
    End Sub

    Friend ReadOnly Property DataSource() As String
        Get
            Return Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value
        End Get
    End Property

    Friend ReadOnly Property HasHeaderRow() As Boolean
        Get
            Return Not Regex.IsMatch(ConnectionString, "HDR\s*=\s*NO", RegexOptions.IgnoreCase)
        End Get
    End Property
End Class

Public Class OleDbCommand
    Public Property CommandText As String
    Public Property Connection As OleDbConnection

    Public Sub New()
    End Sub

    Public Sub New(ByVal CommandText As String, ByVal Connection As OleDbConnection)
        Me.CommandText = CommandText
        Me.Connection = Connection
    End Sub
End Class

Public Class OleDbDataAdapter
    Public Property SelectCommand As OleDbCommand

    Public Function Fill(ByVal DataSet As DataSet, ByVal SrcTable As String) As Integer
        Dim Query As Match = Regex.Match(SelectCommand.CommandText, "^\s*SELECT\s+(?:TOP\s+(\d+)\s+)?\*\s+FROM\s+\[(.+)\$\]\s*$", RegexOptions.IgnoreCase)
        If Not Query.Success Then Throw New InvalidOperationException("Unsupported query: " & SelectCommand.CommandText)
        Dim Rows As List(Of Object()) = ReadSheet(SelectCommand.Connection.DataSource, Query.Groups(2).Value)
        Dim Table As DataTable = If(DataSet.Tables.Contains(SrcTable), DataSet.Tables(SrcTable), DataSet.Tables.Add(SrcTable))
        Dim Width As Integer = 0
        For Each Row As Object() In Rows
            Width = Math.Max(Width, Row.Length)
        Next
        Dim First As Integer = 0
        For Col As Integer = 0 To Width - 1
            Dim Name As String = "F" & (Col + 1)
            If SelectCommand.Connection.HasHeaderRow AndAlso Rows.Count > 0 AndAlso Col < Rows(0).Length AndAlso Rows(0)(Col) IsNot DBNull.Value Then Name = Rows(0)(Col)
            If Table.Columns.Contains(Name) Then Name = "F" & (Col + 1)
            Table.Columns.Add(Name, GetType(String))
        Next
        If SelectCommand.Connection.HasHeaderRow Then First = 1
        Dim Last As Integer = Rows.Count - 1
        If Query.Groups(1).Success Then Last = Math.Min(Last, First + CInt(Query.Groups(1).Value) - 1)
        For R As Integer = First To Last
            Dim Values(Table.Columns.Count - 1) As Object
            For Col As Integer = 0 To Values.Length - 1
                Values(Col) = If(Col < Rows(R).Length, Rows(R)(Col), DBNull.Value)
            Next
            Table.Rows.Add(Values)
        Next
        Return Last - First + 1
    End Function

    ' Every row of the named sheet as text or DBNull, without the wholly empty rows at its end.
    Private Shared Function ReadSheet(ByVal FileName As String, ByVal Sheet As String) As List(Of Object())
        Dim Rows As New List(Of Object())
        Using Stream As FileStream = File.Open(FileName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            Using Reader As IExcelDataReader = ExcelReaderFactory.CreateReader(Stream)
                Do
                    If Reader.Name = Sheet Then
                        While Reader.Read()
                            Dim Values(Reader.FieldCount - 1) As Object
                            For Col As Integer = 0 To Reader.FieldCount - 1
                                Values(Col) = AsText(Reader.GetValue(Col))
                            Next
                            Rows.Add(Values)
                        End While
                        While Rows.Count > 0 AndAlso Array.TrueForAll(Rows(Rows.Count - 1), Function(V) V Is DBNull.Value)
                            Rows.RemoveAt(Rows.Count - 1)
                        End While
                        Return Rows
                    End If
                Loop While Reader.NextResult()
            End Using
        End Using
        Throw New InvalidOperationException("'" & Sheet & "$' is not a valid name.")
    End Function

    Private Shared Function AsText(ByVal Value As Object) As Object
        If Value Is Nothing OrElse Value Is DBNull.Value OrElse Convert.ToString(Value, CultureInfo.InvariantCulture) = "" Then Return DBNull.Value
        If TypeOf Value Is DateTime Then Return CDate(Value).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
        Return Convert.ToString(Value, CultureInfo.InvariantCulture)
    End Function
End Class
