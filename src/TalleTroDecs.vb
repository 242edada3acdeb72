''' <summary>
''' Holds values shared across the application (paths, names, a date, counts, reminder state, a form
''' to return to and two IDs) plus two helpers. UpdateCountDownCalendar writes CountdownCalendar
''' rows in the Jet database named by gsDBFile, which must be set before it is called. A nonzero
''' category ID deletes that category's rows for the source and re-inserts one row when a date is
''' given. Otherwise, rows for the source are updated in place. CsvField escapes one value for a CSV
''' line.
''' </summary>
Module TalleTroDecs
    Public gsDBFile As String
    Public gsReportPath As String
    Public gsHelpFile As String
    Public gsReportFile As String
    Public gsFormula As String
    Public gsBride As String
    Public gsGroom As String
    Public gsWeddingDate As String
    Public glDaysLeft As String
    Public glTables As Integer
    Public glSeats As Integer
    Public glReminderID As Long
    Public gsReminderTxt As String
    Public gsReminderDueDate As String
    Public gbRemindersDone As Boolean
    Public gbReturnToMenu As Boolean = True
    Public gFrmReturnTo As Form
    Public glSupID As Long
    Public glCatID As Long

    Public Sub UpdateCountDownCalendar(ByVal wksCCDate As String, ByVal wksCCAutoUser As String, _
                                        ByVal wksCCAutoSource As String, ByVal wksCCText As String, ByVal wklCCCatID As Long)
        ' All three variables are String, because one As clause applies to every name in the list.
        Dim wksCCInclude, wksCCComFlg, wksSQL As String
        Dim wksCCDate2 As Date
        Dim cmd As New OleDb.OleDbCommand
        Dim cnn = New OleDb.OleDbConnection("Provider=" & "Microsoft.Jet.OLEDB.4.0" _
                & ";Data Source=" & gsDBFile & ";" & "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;")

        If wksCCDate <> "" Then
            wksCCDate2 = Convert.ToDateTime(wksCCDate)
            wksCCInclude = "Y"
            ' A date on or before today marks the entry complete. For example, yesterday gives "Y"
            ' and tomorrow gives "N".
            If wksCCDate2 <= Today.ToString Then
                wksCCComFlg = "Y"
            Else
                wksCCComFlg = "N"
            End If
        Else
            wksCCDate2 = Nothing
            wksCCInclude = "N"
            wksCCComFlg = "N"
        End If

        Try
        ' For a Long, Nothing is 0, so only a nonzero category ID takes the delete-and-insert
        ' path.
        If wklCCCatID <> Nothing Then
            ' A failing statement raises to the caller; the connection is released below.

            wksSQL = "DELETE * FROM CountdownCalendar WHERE CCCatID = ?" _
                        & " AND CCAutoSource = ?"
'Open connection
            cnn.Open()
            ' Deleting first means the insert replaces earlier rows instead of duplicating them.
            cmd = New OleDb.OleDbCommand(wksSQL, cnn)
            ' OleDb binds "?" parameters by position, so the order of the AddWithValue calls must
            ' match the SQL.
            cmd.Parameters.AddWithValue("?", CInt(wklCCCatID))
            cmd.Parameters.AddWithValue("?", wksCCAutoSource)
            cmd.ExecuteNonQuery()
            cnn.Close()
'Close connection

            If wksCCInclude = "Y" Then
                wksSQL = "INSERT INTO CountdownCalendar(CCDate, CCAutoUser, CCAutoSource, CCText, CCInclude, CCCatID, CCComFlg) " _
                                & " VALUES(?,'AUTO', ?, ?,'Y',?,?)"
                cnn.Open()
                cmd = New OleDb.OleDbCommand(wksSQL, cnn)
                cmd.Parameters.AddWithValue("?", CStr(wksCCDate2))
                cmd.Parameters.AddWithValue("?", wksCCAutoSource)
                cmd.Parameters.AddWithValue("?", wksCCText)
                cmd.Parameters.AddWithValue("?", CInt(wklCCCatID))
                cmd.Parameters.AddWithValue("?", wksCCComFlg)
                cmd.ExecuteNonQuery()
                cnn.Close()
            End If
            ' Exit Sub still runs the Finally block, so the connection is disposed.
            Exit Sub
        End If

        ' This statement changes every row with this source, whatever its category.
        wksSQL = "UPDATE CountdownCalendar SET CCDate = ?, CCInclude = ?, CCComFlg = ?" _
                & " WHERE CCAutoSource = ?"
        cnn.Open()
        cmd = New OleDb.OleDbCommand(wksSQL, cnn)
        cmd.Parameters.AddWithValue("?", CStr(wksCCDate2))
        cmd.Parameters.AddWithValue("?", wksCCInclude)
        cmd.Parameters.AddWithValue("?", wksCCComFlg)
        cmd.Parameters.AddWithValue("?", wksCCAutoSource)
        cmd.ExecuteNonQuery()
        cnn.Close()
        Finally
            cnn.Dispose()
        End Try
    End Sub

    ''' <summary>A value as one CSV field: quoted, with its quotes doubled, when it holds a comma, quote or line break.</summary>
    Public Function CsvField(ByVal value As String) As String
        ' Value must not be Nothing. For example, a,b becomes "a,b", and say "hi" becomes "say
        ' ""hi""".
        If value.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) < 0 Then Return value
        Return """" & value.Replace("""", """""") & """"
    End Function


End Module
