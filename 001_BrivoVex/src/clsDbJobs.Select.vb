' Builds and runs SELECT statements over the twenty columns of the Jobs table and returns a single
' typed row (clsDrJobs), a typed table (clsDtJobs) or a typed data set (clsDsJobs). In the
' filtered variants, each SqlParameter becomes a WHERE condition whose column is the parameter
' name without its '@', and the conditions are joined with AND. The Like variants use LIKE for
' string values, and the Sort variants append an ORDER BY that first passes through CheckOrderBy.
' Each method opens its own connection from g_strConnectionString, fills the result with a
' SqlDataAdapter and closes it, so calls share no state and need no set order. Failures other than
' a thread abort are rethrown as ApplicationException wrapping the original.
Option Explicit On
Option Strict On

Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbJobs

  ''' <summary>
  ''' Throws ArgumentException unless IsSafeOrderByClause accepts the text: letters, digits,
  ''' whitespace, underscore, square brackets, commas and periods only, making a list of names each
  ''' with an optional ASC or DESC. So "[Priority] DESC, [PickupTime]" passes, while a semicolon,
  ''' quote, dash, parenthesis or a further word such as "Priority DROP" throws. Nothing is
  ''' returned unchanged.
  ''' </summary>
  Private Shared Function CheckOrderBy(
      ByVal strOrderBy As String
      ) As String
    '  Allow only column names, brackets, commas, periods and sort keywords
    '  in an ORDER BY clause.
    If strOrderBy IsNot Nothing AndAlso Not IsSafeOrderByClause(strOrderBy) Then
      ' Only non-Nothing text is checked; a Nothing argument skips IsSafeOrderByClause and is
      ' handed back as Nothing. Every caller builds its SQL inside its own Try block, so this
      ' ArgumentException reaches that caller's caller wrapped in an ApplicationException.
      Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
    End If
    Return strOrderBy
  End Function

  Friend Shared Function GetDataRow(
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDrJobs
    '  Get a single row of data from table "Jobs".
    '  Return Nothing if no data found.
    Dim drReturn As clsDrJobs = Nothing
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      ' This column list sets the shape the typed table is filled with, and every method in this
      ' class repeats it word for word, so adding or renaming a column means editing each copy.
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        ' A name without '@' cannot serve as both column and placeholder, so it is rejected before
        ' any SQL runs. This exception is thrown inside the Try, so the general Catch below wraps
        ' it a second time.
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        ' Trim strips '@' from both ends of the name, so "@Qty" becomes the column [Qty]. The rest
        ' of the name must therefore match a Jobs column exactly, or the server rejects the query.
        asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
      Next
      If asWhere.Count > 0 Then
        ' Conditions are ANDed in parameter order: parameters @Customer and @Year give " WHERE
        ' [Customer] = @Customer AND [Year] = @Year".
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          ' The same parameter objects are attached, so each placeholder written into the WHERE
          ' text has a value under the identical name.
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            Using dt As New clsDtJobs
              da.Fill(dt)
              ' There is no ORDER BY, so when several rows match, the server decides which one
              ' comes first. The DirectCast relies on clsDtJobs creating its rows as clsDrJobs,
              ' and the returned row stays part of dt after the Using block ends.
              If dt.Rows.Count > 0 Then
                drReturn = DirectCast(dt.Rows(0), clsDrJobs)
              End If
            End Using
          End Using
        End Using
        ' End Using would also close the connection; closing here limits it to the span of the
        ' fill.
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      ' A thread abort is passed on unchanged, so it is not wrapped the way the other errors below
      ' are.
      Throw
    Catch ex As Exception
      ' Every other failure, including the missing-'@' check above and any SQL error for an
      ' unknown column, becomes an ApplicationException that keeps the original as InnerException.
      Throw New ApplicationException("clsDbJobs.GetDataRow:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    ' Still Nothing when no row matched; callers must test for Nothing before using the row.
    Return drReturn
  End Function
  Friend Shared Function GetDataRowLike(
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDrJobs
    '  Get a single row of data from table "Jobs" with a LIKE clause
    '  on string columns. Return Nothing if no data found.
    Dim drReturn As clsDrJobs = Nothing
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        ' The test looks at the runtime type of Value, not at SqlDbType. A Value of Nothing,
        ' DBNull.Value, a number, a Char or a date takes the equality branch.
        If TypeOf sp.Value Is String Then
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
        Else
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
        End If
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            Using dt As New clsDtJobs
              da.Fill(dt)
              If dt.Rows.Count > 0 Then
                drReturn = DirectCast(dt.Rows(0), clsDrJobs)
              End If
            End Using
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataRow:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return drReturn
  End Function
  ''' <summary>
  ''' Looks up by the ID column alone. The condition is fixed text, so no '@' check and no built
  ''' WHERE list are needed.
  ''' </summary>
  Friend Shared Function GetDataRow(
      ByVal guidID As Guid
      ) As clsDrJobs
    '  Get a single row of data from table "Jobs".
    '  Return Nothing if no data found.
    Dim drReturn As clsDrJobs = Nothing
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]" &
                " WHERE [ID] = @ID"
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          ' AddWithValue infers the parameter type from the Guid, so the value is sent as
          ' uniqueidentifier.
          cmd.Parameters.AddWithValue("@ID", guidID)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            Using dt As New clsDtJobs
              da.Fill(dt)
              If dt.Rows.Count > 0 Then
                drReturn = DirectCast(dt.Rows(0), clsDrJobs)
              End If
            End Using
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataRow:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return drReturn
  End Function
  ''' <summary>
  ''' Returns every row of Jobs, unfiltered and in no guaranteed order. An empty table still yields
  ''' an empty clsDtJobs rather than Nothing.
  ''' </summary>
  Friend Shared Function GetDataTable(
      ) As clsDtJobs
    '  Get data for typed data table class "clsDtJobs" (derived from DataTable) and 
    '  return a populated instance. Return populated instance.
    Dim dtReturn As clsDtJobs
    ' dtReturn is first assigned inside this Try, and every failure path throws, so the Return
    ' below runs only after a successful Fill.
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            ' The table is created here and not disposed, because it is handed to the caller.
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' Returns all rows ordered by strOrderBy; for example, "[PickupTime] DESC" ends the query with "
  ''' ORDER BY [PickupTime] DESC". That text goes into the SQL as written, which is why CheckOrderBy
  ''' must accept it first.
  ''' </summary>
  Friend Shared Function GetDataTableSort(
      ByVal strOrderBy As String
      ) As clsDtJobs
    '  Get data for typed data table class "clsDtJobs" (derived from DataTable) and 
    '  return a populated instance. Return populated instance.
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      ' CheckOrderBy runs while the string is built, before the connection opens, so a rejected
      ' order clause fails without contacting the server.
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]" &
                " ORDER BY " & CheckOrderBy(strOrderBy)
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' Table counterpart of the parameter version of GetDataRow: the WHERE clause is built the same
  ''' way, but all matching rows are returned. An empty parameter array returns the whole table.
  ''' </summary>
  Friend Shared Function GetDataTable(
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDtJobs
    '  Get a set of data from table "Jobs".
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        ' The placeholder keeps its '@' while the column name loses it, so "@PaintMixer" becomes
        ' "[PaintMixer] = @PaintMixer".
        asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  Friend Shared Function GetDataTableSort(
      ByVal strOrderBy As String,
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDtJobs
    '  Get a set of data from table "Jobs".
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      ' Appended only after the loop, so the '@' checks fail first when both inputs are bad. With
      ' no parameters it follows "FROM [Jobs]" directly.
      strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  Friend Shared Function GetDataTableLike(
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDtJobs
    '  Get a set of data from table "Jobs". Include a LIKE clause on 
    '  any string columns
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        ' As in GetDataRowLike, the operator depends only on whether Value is a String at run
        ' time, so one call can mix LIKE and '=' conditions.
        If TypeOf sp.Value Is String Then
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
        Else
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
        End If
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' Combines the LIKE filtering of GetDataTableLike with an ORDER BY checked by CheckOrderBy; the
  ''' parameter checks and order check run before any connection is made.
  ''' </summary>
  Friend Shared Function GetDataTableLikeSort(
      ByVal strOrderBy As String,
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDtJobs
    '  Get a set of data from table "Jobs". Include a LIKE clause on 
    '  any string columns
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        If TypeOf sp.Value Is String Then
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sp.ParameterName)
        Else
          asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
        End If
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      ' The WHERE text is complete by this point, so the order clause ends up last, as SQL
      ' requires; the check still runs before the connection opens.
      strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' Table form of the ID lookup. An unmatched ID yields an empty table rather than Nothing, so
  ''' callers test Rows.Count instead.
  ''' </summary>
  Friend Shared Function GetDataTable(
      ByVal guidID As Guid
      ) As clsDtJobs
    '  Get data for typed data table class "clsDtJobs" (derived from DataTable) and 
    '  return a populated instance. Return populated instance.
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]" &
                " WHERE [ID] = @ID"
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddWithValue("@ID", guidID)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' The same ID lookup with a checked ORDER BY after the fixed WHERE; the order only has an effect
  ''' when more than one row shares the ID.
  ''' </summary>
  Friend Shared Function GetDataTableSort(
      ByVal strOrderBy As String,
      ByVal guidID As Guid
      ) As clsDtJobs
    '  Get data for typed data table class "clsDtJobs" (derived from DataTable) and 
    '  return a populated instance. Return populated instance.
    Dim dtReturn As clsDtJobs
    Try
      Dim strSQL As String
      ' The ORDER BY text is joined after " WHERE [ID] = @ID", so strOrderBy must not carry a
      ' WHERE or other clause of its own; CheckOrderBy rejects such text anyway.
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]" &
                " WHERE [ID] = @ID" &
                " ORDER BY " & CheckOrderBy(strOrderBy)
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddWithValue("@ID", guidID)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dtReturn = New clsDtJobs
            da.Fill(dtReturn)
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataTable:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dtReturn
  End Function
  ''' <summary>
  ''' Fills a typed data set instead of a table, so callers reach the rows through the data set's
  ''' "Jobs" table.
  ''' </summary>
  Friend Shared Function GetDataSet(
      ) As clsDsJobs
    '  Get data for typed data set class "clsDsJobs" (derived from DataSet) and 
    '  return a populated instance. Return populated instance.
    Dim dsReturn As clsDsJobs
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dsReturn = New clsDsJobs
            ' Fill with a source table name puts the rows into the data set's table called "Jobs"
            ' and creates one if the data set has none. This name must match the typed table for
            ' its columns and types to be used.
            da.Fill(dsReturn, "Jobs")
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataSet:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dsReturn
  End Function
  ''' <summary>
  ''' Ordered version of GetDataSet; after Fill, the rows of the "Jobs" table keep the order the
  ''' query returned.
  ''' </summary>
  Friend Shared Function GetDataSetSort(
      ByVal strOrderBy As String
      ) As clsDsJobs
    '  Get data for typed data set class "clsDsJobs" (derived from DataSet) and 
    '  return a populated instance. Return populated instance.
    Dim dsReturn As clsDsJobs
    Try
      Dim strSQL As String
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]" &
                " ORDER BY " & CheckOrderBy(strOrderBy)
      ' The order text was already checked while the string was built, so reaching this line means
      ' CheckOrderBy accepted it or it was Nothing.
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dsReturn = New clsDsJobs
            da.Fill(dsReturn, "Jobs")
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataSet:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dsReturn
  End Function
  ''' <summary>
  ''' Data set counterpart of the filtered GetDataTable, with the same '@' check and equality
  ''' conditions; string values here compare with '=', not LIKE.
  ''' </summary>
  Friend Shared Function GetDataSet(
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDsJobs
    '  Get a set of data "Jobs".
    Dim dsReturn As clsDsJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        ' Because the column comes from the parameter name, a misspelt name surfaces only as a
        ' server error, wrapped by the Catch below.
        asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dsReturn = New clsDsJobs
            da.Fill(dsReturn, "Jobs")
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      Throw New ApplicationException("clsDbJobs.GetDataSet:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dsReturn
  End Function
  Friend Shared Function GetDataSetSort(
      ByVal strOrderBy As String,
      ParamArray aspParams() As SqlClient.SqlParameter
      ) As clsDsJobs
    '  Get a set of data "Jobs".
    Dim dsReturn As clsDsJobs
    Try
      Dim strSQL As String
      Dim asWhere As New List(Of String)
      strSQL = "SELECT [ID], [PaintID], [Priority], [Customer], [Manufacturer]" &
                ", [Color], [PhoneNumber], [Year], [PaintCode], [Qty]" &
                ", [UOM], [AdditionalInfo], [CreatedBy], [EnteredDate], [PickupTime]" &
                ", [IsFinished], [FinishedDate], [IsDeleted], [DeletedDate], [PaintMixer]" &
                " FROM [Jobs]"
      For Each sp As SqlParameter In aspParams
        If Not sp.ParameterName.StartsWith("@"c) Then
          Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
        End If
        asWhere.Add("[" & sp.ParameterName.Trim(New Char() {"@"c}) & "] = " & sp.ParameterName)
      Next
      If asWhere.Count > 0 Then
        strSQL &= " WHERE " & Join(asWhere.ToArray, " AND ")
      End If
      ' Added after the loop, so a missing '@' is reported before the order text is checked;
      ' either failure surfaces as an ApplicationException.
      strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)
      Using cnn As New SqlClient.SqlConnection(g_strConnectionString)
        cnn.Open()
        Using cmd As New SqlClient.SqlCommand(strSQL, cnn)
          cmd.Parameters.AddRange(aspParams)
          Using da As New SqlClient.SqlDataAdapter(cmd)
            dsReturn = New clsDsJobs
            da.Fill(dsReturn, "Jobs")
          End Using
        End Using
        cnn.Close()
      End Using
    Catch ex As Threading.ThreadAbortException
      Throw
    Catch ex As Exception
      ' The message names GetDataSet for both the sorted and unsorted data set methods, so the
      ' inner exception is the better guide to what failed.
      Throw New ApplicationException("clsDbJobs.GetDataSet:" &
                             " Error retrieving data from table ""Jobs"": " &
                             ex.Message, ex)
    End Try
    Return dsReturn
  End Function

End Class
