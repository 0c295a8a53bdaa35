Imports System.Data
Imports System.Data.SqlServerCe

''' <summary>
''' All queries share the one connection DBconn, so ConnectToDatabase must have opened it before any
''' Fill, Add or Remove routine runs.
''' </summary>
Module Database
    'Create connection to database 
    Public DBconn As New SqlCeConnection()

    Sub ConnectToDatabase()

        ' The connection string can only be set while the connection is closed, so an already open
        ' connection is left alone and the call does nothing.
        If DBconn.State = ConnectionState.Closed Then
            DBconn.ConnectionString = My.Settings.SIConnectionString

            Try
                DBconn.Open()
            Catch ex As SqlCeException
                ' A failed open ends the whole program after the message, so nothing below runs
                ' without a database.
                MsgBox("Could not connect " & vbCrLf & "to database.", MsgBoxStyle.Critical)
                End
            End Try
        End If
    End Sub
    ''' <summary>
    ''' GetString throws on a null or non-text value, so path1 must be a text column without nulls.
    ''' Rows added by AddDirSync store "" instead of null.
    ''' </summary>
    Sub FillPath1Listbox()
        'Empty Listboxes for reloading
        Form_Main.Path1Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT path1 FROM localfolder"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.Path1Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillPath2Listbox()
        'Empty Listboxes for reloading
        Form_Main.Path2Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT path2 FROM localfolder"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.Path2Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    ''' <summary>
    ''' The id column is read with GetString, so it must be a text column; a numeric id would throw
    ''' here.
    ''' </summary>
    Sub FillIDListbox()
        'Empty Listboxes for reloading
        Form_Main.IDListbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT id FROM localfolder"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.IDListbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    ''' <summary>
    ''' Values go through ToString, so a null column shows as an empty cell instead of throwing.
    ''' </summary>
    Sub FillLocalDirListView()
        'Empty ListView for reloading
        Form_Main.LocalDirListView.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT id, path1, path2 FROM localfolder"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data
        While rd.Read
            'Create a new item for ID column
            Dim Item As ListViewItem = New ListViewItem(rd("id").ToString)

            'Fill listview
            Item.SubItems.Add(rd("path1").ToString)
            Item.SubItems.Add(rd("path2").ToString)
            Form_Main.LocalDirListView.Items.Add(Item)
        End While

        'Close reader command
        rd.Close()
    End Sub
    ''' <summary>
    ''' The insert names no columns, so localfolder must have exactly three columns in the order id,
    ''' path1, path2. A Nothing argument is stored as an empty string. Nothing here stops a
    ''' duplicate id.
    ''' </summary>
    Sub AddDirSync(ByVal id, ByVal dir1, ByVal dir2)
        'Set the SQL code into acceptable command
        Dim query As String
        query = "INSERT INTO localfolder VALUES (@id, @dir1, @dir2)"
        Dim cmd As New SqlCeCommand(query, DBconn)
        cmd.Parameters.AddWithValue("@id", CStr(If(id, "")))
        cmd.Parameters.AddWithValue("@dir1", CStr(If(dir1, "")))
        cmd.Parameters.AddWithValue("@dir2", CStr(If(dir2, "")))
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Deletes every row with this id; an unknown id removes nothing and raises no error.
    ''' </summary>
    Sub RemoveDirSync(ByVal id)
        'Set the SQL code into acceptable command
        Dim query As String
        query = "DELETE FROM localfolder" & " WHERE id=@id"
        Dim cmd As New SqlCeCommand(query, DBconn)
        cmd.Parameters.AddWithValue("@id", CStr(If(id, "")))
        cmd.ExecuteNonQuery()
    End Sub

    'File ID, being done here
    Sub FillFileIDListbox()
        'Empty Listbox for reloading
        Form_Main.FileIDListbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT id FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.FileIDListbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillFilePath1Listbox()
        'Empty Listboxes for reloading
        Form_Main.FilePath1Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT path1 FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.FilePath1Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillFilePath2Listbox()
        'Empty Listboxes for reloading
        Form_Main.FilePath2Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT path2 FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.FilePath2Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillFile1Listbox()
        'Empty Listboxes for reloading
        Form_Main.File1Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT file1 FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.File1Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillFile2Listbox()
        'Empty Listboxes for reloading
        Form_Main.File2Listbox.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT file2 FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data from column 0 in SQL statement
        While rd.Read
            'Fill listbox
            Form_Main.File2Listbox.Items.Add(rd.GetString(0))
        End While

        'Close reader command
        rd.Close()
    End Sub
    Sub FillLocalFileListView()
        'Empty ListView for reloading
        Form_Main.LocalFileListView.Items.Clear()

        'Set the SQL code into acceptable command and reader command
        Dim sql As String = "SELECT id, path1, file1, path2, file2 FROM localfile"
        Dim cmd As New SqlCeCommand(sql, DBconn)
        Dim rd As SqlCeDataReader = cmd.ExecuteReader()

        'Create loop to read out the data
        While rd.Read
            'Create a new item for ID column
            Dim Item As ListViewItem = New ListViewItem(rd("id").ToString)

            'Fill listview
            Item.SubItems.Add(rd("path1").ToString)
            Item.SubItems.Add(rd("file1").ToString)
            Item.SubItems.Add(rd("path2").ToString)
            Item.SubItems.Add(rd("file2").ToString)
            Form_Main.LocalFileListView.Items.Add(Item)
        End While

        'Close reader command
        rd.Close()
    End Sub
    ''' <summary>
    ''' The watcher routines run last, after every list has been refilled.
    ''' </summary>
    Sub ReloadDBDirRelated()
        FillPath1Listbox()
        FillPath2Listbox()
        FillIDListbox()
        FillLocalDirListView()
        SysWatchers1xCreation()
        SysWatchers2xCreation()
    End Sub
    ''' <summary>
    ''' The insert names no columns, so localfile must have exactly five columns in the order id,
    ''' path1, file1, path2, file2. Nothing arguments are stored as empty strings.
    ''' </summary>
    Sub AddFileSync(ByVal id, ByVal path1, ByVal file1, ByVal path2, ByVal file2)
        'Set the SQL code into acceptable command
        Dim query As String
        query = "INSERT INTO localfile VALUES (@id, @path1, @file1, @path2, @file2)"
        Dim cmd As New SqlCeCommand(query, DBconn)
        cmd.Parameters.AddWithValue("@id", CStr(If(id, "")))
        cmd.Parameters.AddWithValue("@path1", CStr(If(path1, "")))
        cmd.Parameters.AddWithValue("@file1", CStr(If(file1, "")))
        cmd.Parameters.AddWithValue("@path2", CStr(If(path2, "")))
        cmd.Parameters.AddWithValue("@file2", CStr(If(file2, "")))
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' Deletes every row with this id; an unknown id removes nothing.
    ''' </summary>
    Sub RemoveFileSync(ByVal id)
        'Set the SQL code into acceptable command
        Dim query As String
        query = "DELETE FROM localfile" & " WHERE id=@id"
        Dim cmd As New SqlCeCommand(query, DBconn)
        cmd.Parameters.AddWithValue("@id", CStr(If(id, "")))
        cmd.ExecuteNonQuery()
    End Sub
    ''' <summary>
    ''' The file watchers pair FilePath1Listbox with File1Listbox, and the two path2/file2 lists, by
    ''' index. So the lists must be filled first, and each separate query must return rows in the
    ''' same order; none sets ORDER BY.
    ''' </summary>
    Sub ReloadDBFileRelated()
        FillFilePath1Listbox()
        FillFilePath2Listbox()
        FillFile1Listbox()
        FillFile2Listbox()
        FillFileIDListbox()
        FillLocalFileListView()
        FileSysWatchers1xCreation()
        FileSysWatchers2xCreation()
    End Sub
End Module
