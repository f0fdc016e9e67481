' Stand-in for the ADODB COM library (ADO 2.x, "Microsoft ActiveX Data Objects"): Connection,
' Recordset, Command, Parameter(s), Field(s) and the enums, with only the members the programs
' call. It hands on to MariaDB through MySqlConnector; connection strings, the SQL Server dialect
' rewrite and BACKUP/RESTORE/CREATE DATABASE are SqlServerStandIn's (stubs/OleDb/OleDb.vb).
' Connection strings: "DSN=X" opens database X; uid/pwd are ignored, the stand-in logs in as
' DB_USER/DB_PASSWORD (see OleDb.vb). Every Recordset is a client-side cursor: the whole result
' is read at Open, so RecordCount is exact; AddNew/field assignment then Update (or a move)
' write to the single base table of the SELECT.

Public Enum CursorTypeEnum
    adOpenForwardOnly = 0
    adOpenKeyset = 1
    adOpenDynamic = 2
    adOpenStatic = 3
End Enum

Public Enum LockTypeEnum
    adLockUnspecified = -1
    adLockReadOnly = 1
    adLockOptimistic = 3
End Enum

Public Enum CursorLocationEnum
    adUseServer = 2
    adUseClient = 3
    adUseClientBatch = 3
End Enum

Public Enum ParameterDirectionEnum
    adParamInput = 1
End Enum

Public Enum DataTypeEnum
    adDouble = 5
    adDate = 7
    adVarChar = 200
    adVarWChar = 202
End Enum

Public Enum CommandTypeEnum
    adCmdText = 1
End Enum

Public Enum ObjectStateEnum
    adStateClosed = 0
    adStateOpen = 1
End Enum

Public Class Connection
    Friend Link As MySqlConnection
    Private transaction As MySqlTransaction

    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Public Property CommandTimeout As Integer = 30
    ''' <summary>
    ''' ConnectionTimeout is kept, but Open never passes it on, whereas ADO uses it as the time
    ''' allowed for opening the connection.
    ''' </summary>
    Public Property ConnectionTimeout As Integer = 15

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Link Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    ' A server that can't be reached or a database that can't be opened is ADO's connection
    ' failure: a COMException with HRESULT 0x80004005 (Err.Number -2147467259).
    Public Sub Open(ConnectionString As String, Optional UserID As String = "", Optional Password As String = "")
        Try
            ' The UserID and Password arguments are not passed on here, unlike ADO's Open, which
            ' logs in with them.
            Link = SqlServerStandIn.Connect(ConnectionString)
        Catch ex As MySqlException
            Throw New Runtime.InteropServices.COMException(ex.Message, &H80004005)
        End Try
    End Sub

    ''' <summary>
    ''' This is a Sub here, while ADO's Connection.Execute returns a Recordset; Options is ignored,
    ''' and RecordsAffected is 0 when Prepare gives no command.
    ''' </summary>
    Public Sub Execute(CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional Options As Integer = -1)
        Dim count = 0
        Dim cmd = SqlServerStandIn.Prepare(Link, CommandText, Nothing, CommandTimeout)
        If cmd IsNot Nothing Then
            Using cmd
                count = cmd.ExecuteNonQuery()
            End Using
        End If
        RecordsAffected = count
    End Sub

    Public Sub BeginTrans()
        transaction = Link.BeginTransaction()
    End Sub

    Public Sub CommitTrans()
        transaction.Commit()
        transaction = Nothing
    End Sub

    Public Sub RollbackTrans()
        transaction.Rollback()
        transaction = Nothing
    End Sub

    Public Sub Close()
        Link.Close()
        Link = Nothing
        transaction = Nothing
    End Sub
End Class

Public Class Parameter
    Friend Value As Object
End Class

Public Class Parameters
    Friend Values As New List(Of Object)

    Public Sub Append(Object1 As Parameter)
        Values.Add(Object1.Value)
    End Sub
End Class

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String
    Public Property CommandType As CommandTypeEnum
    Public ReadOnly Property Parameters As New Parameters

    ' Values are coerced to the declared type, as ADO does when it binds them.
    Public Function CreateParameter(Optional Name As String = "", Optional Type As DataTypeEnum = 0, Optional Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional Size As Integer = 0, Optional Value As Object = Nothing) As Parameter
        ' Name, Direction and Size are dropped, and values bind only by the order of Append, while
        ' ADO keeps each parameter's name and type. Any Type other than adDouble and adDate,
        ' including adVarChar and the default 0, turns the value into a string.
        Dim p As New Parameter
        If Value Is Nothing OrElse IsDBNull(Value) Then
            p.Value = DBNull.Value
        ElseIf Type = DataTypeEnum.adDouble Then
            p.Value = CDbl(Value)
        ElseIf Type = DataTypeEnum.adDate Then
            p.Value = CDate(Value)
        Else
            p.Value = CStr(Value)
        End If
        Return p
    End Function

    Public Function Execute() As Recordset
        Dim rs As New Recordset
        rs.Open(Me)
        Return rs
    End Function
End Class

Public Class RecordsetClass
    Inherits Recordset
End Class

Public Class Recordset
    Private connection As Connection
    Private ReadOnly fieldList As New Fields
    Private baseColumns As New List(Of String)
    Private baseTables As New List(Of String)
    Private rows As New List(Of Object())
    Private originals As New List(Of Object())
    Private position As Integer
    Private adding As Boolean
    Private ReadOnly changed As New List(Of Integer)
    Private isOpen As Boolean

    Public Property CursorLocation As CursorLocationEnum

    ' A command that returns no rows leaves the Recordset closed, as in ADO.
    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(isOpen, ObjectStateEnum.adStateOpen, ObjectStateEnum.adStateClosed)
        End Get
    End Property

    ''' <summary>
    ''' CursorType, LockType and Options are ignored. A Recordset opened adLockReadOnly still takes
    ''' AddNew, Update and Delete here, while ADO refuses them on a read-only cursor.
    ''' </summary>
    Public Sub Open(Optional Source As Object = Nothing, Optional ActiveConnection As Object = Nothing, Optional CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly, Optional Options As Integer = -1)
        Dim values As List(Of Object) = Nothing
        Dim sql As String
        If TypeOf Source Is Command Then
            Dim cmd As Command = Source
            connection = cmd.ActiveConnection
            sql = cmd.CommandText
            values = cmd.Parameters.Values
        Else
            ' ActiveConnection must be a Connection here; ADO also accepts a connection string and
            ' opens a connection of its own for it.
            connection = ActiveConnection
            sql = Source
        End If
        Close()
        Dim query = SqlServerStandIn.Prepare(connection.Link, sql, values, connection.CommandTimeout)
        If query Is Nothing Then Return
        Using query
            Using reader = query.ExecuteReader()
                Dim schema = reader.GetSchemaTable()
                For i = 0 To reader.FieldCount - 1
                    fieldList.List.Add(New Field(Me, i, reader.GetName(i)))
                    Dim info = schema.Rows(i)
                    Dim table = info("BaseTableName") & ""
                    If table <> "" AndAlso (info("BaseSchemaName") & "") <> "" Then table = SqlServerStandIn.Quote(info("BaseSchemaName")) & "." & SqlServerStandIn.Quote(table)
                    baseTables.Add(table)
                    baseColumns.Add(info("BaseColumnName") & "")
                Next
                While reader.Read()
                    Dim row(reader.FieldCount - 1) As Object
                    reader.GetValues(row)
                    rows.Add(row)
                    originals.Add(row.Clone())
                End While
            End Using
        End Using
        isOpen = True
    End Sub

    Public Sub Close()
        fieldList.List.Clear()
        baseColumns.Clear()
        baseTables.Clear()
        rows.Clear()
        originals.Clear()
        position = 0
        adding = False
        changed.Clear()
        isOpen = False
    End Sub

    Public ReadOnly Property EOF As Boolean
        Get
            Return position >= rows.Count
        End Get
    End Property

    Public ReadOnly Property BOF As Boolean
        Get
            Return rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            Return rows.Count
        End Get
    End Property

    Public ReadOnly Property Fields As Fields
        Get
            Return fieldList
        End Get
    End Property

    ' rs("name") and rs!name. The Field returned stays on the row current when it was taken, so
    ' used as a value (rs!x + 1, rs!x & "") it behaves as that row's value.
    Default Public Property Item(Index As Object) As Object
        Get
            Dim f = fieldList(Index)
            Return New Field(Me, f.Ordinal, f.Name, position)
        End Get
        Set(value As Object)
            fieldList(Index).Value = value
        End Set
    End Property

    ' A pending AddNew or edit is saved when the cursor leaves the row, as ADO does.
    Public Sub MoveNext()
        Update()
        ' The errors of this class are InvalidOperationException with ADO's message text, not the
        ' COMException that ADO raises, so Err.Number differs from ADO's.
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        position += 1
    End Sub

    Public Sub MoveFirst()
        Update()
        position = 0
    End Sub

    Public Sub AddNew()
        Update()
        Dim row(fieldList.List.Count - 1) As Object
        For i = 0 To row.Length - 1
            row(i) = DBNull.Value
        Next
        rows.Add(row)
        originals.Add(row.Clone())
        position = rows.Count - 1
        adding = True
    End Sub

    Friend Function GetValue(ordinal As Integer, row As Integer) As Object
        If row < 0 Then row = position
        If row >= rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Return rows(row)(ordinal)
    End Function

    Friend Sub SetValue(ordinal As Integer, row As Integer, value As Object)
        If row < 0 Then row = position
        If row <> position OrElse row >= rows.Count Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        rows(row)(ordinal) = If(value Is Nothing, DBNull.Value, value)
        If Not changed.Contains(ordinal) Then changed.Add(ordinal)
    End Sub

    ' INSERT of the assigned columns for AddNew; else UPDATE of the assigned columns in the row
    ' found by all its original values (the tables the programs edit this way have no key).
    Public Sub Update()
        If Not adding AndAlso changed.Count = 0 Then Return
        Dim table = BaseTable()
        Dim row = rows(position)
        Dim cmd As New MySqlCommand("", connection.Link)
        Dim columns As New List(Of String)
        For Each i In changed
            If baseColumns(i) = "" Then Throw New InvalidOperationException("Field " & fieldList.List(i).Name & " cannot be updated.")
            columns.Add(SqlServerStandIn.Quote(baseColumns(i)))
            cmd.Parameters.Add(New MySqlParameter With {.Value = row(i)})
        Next
        If adding Then
            cmd.CommandText = "INSERT INTO " & table & " (" & String.Join(", ", columns) & ") VALUES (" & String.Join(", ", columns.Select(Function(c) "?")) & ")"
            cmd.ExecuteNonQuery()
        Else
            cmd.CommandText = "UPDATE " & table & " SET " & String.Join(", ", columns.Select(Function(c) c & " = ?")) & " WHERE " & OriginalRow(cmd) & " LIMIT 1"
            If cmd.ExecuteNonQuery() = 0 Then Throw New InvalidOperationException("Row cannot be located for updating. Some values may have been changed since it was last read.")
        End If
        originals(position) = row.Clone()
        adding = False
        changed.Clear()
    End Sub

    ' DELETE of the current row, found by all its original values as Update finds it; the
    ' cursor stays on the deleted row until it moves.
    Public Sub Delete()
        Dim cmd As New MySqlCommand("", connection.Link)
        cmd.CommandText = "DELETE FROM " & BaseTable() & " WHERE " & OriginalRow(cmd) & " LIMIT 1"
        If cmd.ExecuteNonQuery() = 0 Then Throw New InvalidOperationException("Row cannot be located for updating. Some values may have been changed since it was last read.")
        changed.Clear()
    End Sub

    ' The single base table of the SELECT.
    Private Function BaseTable() As String
        Dim table = ""
        For Each t In baseTables
            If t = "" Then Continue For
            If table <> "" AndAlso Not t.Equals(table, StringComparison.OrdinalIgnoreCase) Then Throw New InvalidOperationException("Insufficient base table information for updating or refreshing.")
            table = t
        Next
        If table = "" Then Throw New InvalidOperationException("Insufficient base table information for updating or refreshing.")
        Return table
    End Function

    ' The WHERE condition that finds the current row by all its original values; their parameters
    ' are added to cmd.
    Private Function OriginalRow(cmd As MySqlCommand) As String
        Dim conditions As New List(Of String)
        For i = 0 To baseColumns.Count - 1
            If baseColumns(i) = "" Then Continue For
            Dim original = originals(position)(i)
            If IsDBNull(original) Then
                conditions.Add(SqlServerStandIn.Quote(baseColumns(i)) & " IS NULL")
            Else
                conditions.Add(SqlServerStandIn.Quote(baseColumns(i)) & If(TypeOf original Is Single, " = CAST(? AS FLOAT)", " = ?"))
                cmd.Parameters.Add(New MySqlParameter With {.Value = original})
            End If
        Next
        Return String.Join(" AND ", conditions)
    End Function
End Class

Public Class Fields
    Friend List As New List(Of Field)

    Default Public ReadOnly Property Item(Index As Object) As Field
        Get
            If TypeOf Index Is String Then
                For Each f In List
                    If String.Equals(f.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return f
                Next
            ElseIf Index >= 0 AndAlso Index < List.Count Then
                Return List(Index)
            End If
            Throw New IndexOutOfRangeException("Item cannot be found in the collection corresponding to the requested name or ordinal: " & Index)
        End Get
    End Property

    Public ReadOnly Property Count As Integer
        Get
            Return List.Count
        End Get
    End Property
End Class

' A column of the recordset. Through IConvertible and IFormattable the late-bound uses of rs!x
' (arithmetic, comparison, CStr, Format) see the value itself.
Public Class Field
    Implements IConvertible, IFormattable

    Private ReadOnly owner As Recordset
    Friend ReadOnly Ordinal As Integer
    Private ReadOnly row As Integer
    Private ReadOnly fieldName As String

    Friend Sub New(owner As Recordset, ordinal As Integer, name As String, Optional row As Integer = -1)
        Me.owner = owner
        Me.Ordinal = ordinal
        fieldName = name
        Me.row = row
    End Sub

    Public ReadOnly Property Name As String
        Get
            Return fieldName
        End Get
    End Property

    Public Property Value As Object
        Get
            Return owner.GetValue(Ordinal, row)
        End Get
        Set(v As Object)
            owner.SetValue(Ordinal, row, v)
        End Set
    End Property

    ' rs!x passed where a value is expected (Math.Round(rs!x, 2), File.Exists(rs!x)).
    Public Shared Narrowing Operator CType(a As Field) As String
        Return CStr(a.Value)
    End Operator

    Public Shared Widening Operator CType(a As Field) As Double
        Return CDbl(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Single
        Return CSng(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Decimal
        Return CDec(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Integer
        Return CInt(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Long
        Return CLng(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Short
        Return CShort(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Byte
        Return CByte(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Boolean
        Return CBool(a.Value)
    End Operator

    Public Shared Narrowing Operator CType(a As Field) As Date
        Return CDate(a.Value)
    End Operator

    ' rs!x used as a value in an expression: the late binder looks for these operators.
    Public Shared Operator +(a As Field, b As Field) As Object
        Return a.Value + b.Value
    End Operator

    Public Shared Operator +(a As Field, b As Object) As Object
        Return a.Value + b
    End Operator

    Public Shared Operator +(a As Object, b As Field) As Object
        Return a + b.Value
    End Operator

    Public Shared Operator -(a As Field, b As Field) As Object
        Return a.Value - b.Value
    End Operator

    Public Shared Operator -(a As Field, b As Object) As Object
        Return a.Value - b
    End Operator

    Public Shared Operator -(a As Object, b As Field) As Object
        Return a - b.Value
    End Operator

    Public Shared Operator *(a As Field, b As Field) As Object
        Return a.Value * b.Value
    End Operator

    Public Shared Operator *(a As Field, b As Object) As Object
        Return a.Value * b
    End Operator

    Public Shared Operator *(a As Object, b As Field) As Object
        Return a * b.Value
    End Operator

    Public Shared Operator /(a As Field, b As Field) As Object
        Return a.Value / b.Value
    End Operator

    Public Shared Operator /(a As Field, b As Object) As Object
        Return a.Value / b
    End Operator

    Public Shared Operator /(a As Object, b As Field) As Object
        Return a / b.Value
    End Operator

    Public Shared Operator =(a As Field, b As Field) As Object
        Return a.Value = b.Value
    End Operator

    Public Shared Operator =(a As Field, b As Object) As Object
        Return a.Value = b
    End Operator

    Public Shared Operator =(a As Object, b As Field) As Object
        Return a = b.Value
    End Operator

    Public Shared Operator <>(a As Field, b As Field) As Object
        Return a.Value <> b.Value
    End Operator

    Public Shared Operator <>(a As Field, b As Object) As Object
        Return a.Value <> b
    End Operator

    Public Shared Operator <>(a As Object, b As Field) As Object
        Return a <> b.Value
    End Operator

    Public Shared Operator <(a As Field, b As Field) As Object
        Return a.Value < b.Value
    End Operator

    Public Shared Operator <(a As Field, b As Object) As Object
        Return a.Value < b
    End Operator

    Public Shared Operator <(a As Object, b As Field) As Object
        Return a < b.Value
    End Operator

    Public Shared Operator >(a As Field, b As Field) As Object
        Return a.Value > b.Value
    End Operator

    Public Shared Operator >(a As Field, b As Object) As Object
        Return a.Value > b
    End Operator

    Public Shared Operator >(a As Object, b As Field) As Object
        Return a > b.Value
    End Operator

    Public Shared Operator <=(a As Field, b As Field) As Object
        Return a.Value <= b.Value
    End Operator

    Public Shared Operator <=(a As Field, b As Object) As Object
        Return a.Value <= b
    End Operator

    Public Shared Operator <=(a As Object, b As Field) As Object
        Return a <= b.Value
    End Operator

    Public Shared Operator >=(a As Field, b As Field) As Object
        Return a.Value >= b.Value
    End Operator

    Public Shared Operator >=(a As Field, b As Object) As Object
        Return a.Value >= b
    End Operator

    Public Shared Operator >=(a As Object, b As Field) As Object
        Return a >= b.Value
    End Operator

    Public Overrides Function ToString() As String
        ' Gives the text of the value, which is empty for DBNull; ADO's Field, reached through COM
        ' interop, gives a type name instead.
        Return Value.ToString()
    End Function

    Private Function IFormattable_ToString(format As String, formatProvider As IFormatProvider) As String Implements IFormattable.ToString
        If TypeOf Value Is IFormattable Then Return DirectCast(Value, IFormattable).ToString(format, formatProvider)
        Return ToString()
    End Function

    Private Function IConvertible_GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
        Return Convert.GetTypeCode(Value)
    End Function

    Private Function IConvertible_ToBoolean(provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
        Return Convert.ToBoolean(Value, provider)
    End Function

    Private Function IConvertible_ToChar(provider As IFormatProvider) As Char Implements IConvertible.ToChar
        Return Convert.ToChar(Value, provider)
    End Function

    Private Function IConvertible_ToSByte(provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
        Return Convert.ToSByte(Value, provider)
    End Function

    Private Function IConvertible_ToByte(provider As IFormatProvider) As Byte Implements IConvertible.ToByte
        Return Convert.ToByte(Value, provider)
    End Function

    Private Function IConvertible_ToInt16(provider As IFormatProvider) As Short Implements IConvertible.ToInt16
        Return Convert.ToInt16(Value, provider)
    End Function

    Private Function IConvertible_ToUInt16(provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
        Return Convert.ToUInt16(Value, provider)
    End Function

    Private Function IConvertible_ToInt32(provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
        Return Convert.ToInt32(Value, provider)
    End Function

    Private Function IConvertible_ToUInt32(provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
        Return Convert.ToUInt32(Value, provider)
    End Function

    Private Function IConvertible_ToInt64(provider As IFormatProvider) As Long Implements IConvertible.ToInt64
        Return Convert.ToInt64(Value, provider)
    End Function

    Private Function IConvertible_ToUInt64(provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
        Return Convert.ToUInt64(Value, provider)
    End Function

    Private Function IConvertible_ToSingle(provider As IFormatProvider) As Single Implements IConvertible.ToSingle
        Return Convert.ToSingle(Value, provider)
    End Function

    Private Function IConvertible_ToDouble(provider As IFormatProvider) As Double Implements IConvertible.ToDouble
        Return Convert.ToDouble(Value, provider)
    End Function

    Private Function IConvertible_ToDecimal(provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
        Return Convert.ToDecimal(Value, provider)
    End Function

    Private Function IConvertible_ToDateTime(provider As IFormatProvider) As Date Implements IConvertible.ToDateTime
        Return Convert.ToDateTime(Value, provider)
    End Function

    Private Function IConvertible_ToString(provider As IFormatProvider) As String Implements IConvertible.ToString
        Return Convert.ToString(Value, provider)
    End Function

    Private Function IConvertible_ToType(conversionType As Type, provider As IFormatProvider) As Object Implements IConvertible.ToType
        Return Convert.ChangeType(Value, conversionType, provider)
    End Function
End Class
