' Keeps a local Access database through the Jet OLE DB provider and reads and writes rows of its
' mods table. UpdateDatabase has to run before the data methods: it copies the install database
' into place when none exists, then adds the linkhttp, soul_box and favorite columns when
' DoesFieldExist reports them missing. Each data method opens its own connection from
' Db_connString, runs one parameterized command and closes it. Errors are passed to
' LogWriter.WriteDebug and swallowed, so callers get defaults such as 0, an empty item or an empty
' list. Text goes through conversionTools.Convert_TextToDb on write and Convert_DbToText on read,
' and GetDatiModsFromReader is the shared row-to-Dati_mods mapping.
Imports System.Data.OleDb

Module DatabaseTools
	''' <summary>
	''' Template database path, copied to PATH_DATABASE by UpdateDatabase when the working copy is
	''' missing.
	''' </summary>
	Public Const PATH_DATABASE_INSTALL As String = "database\_db.mdb"
	Public Const DATABASE_FOLDER As String = "database"
    ''' <summary>
    ''' Working database path; every connection string resolves it through docPath.
    ''' </summary>
    Public Const PATH_DATABASE As String = "database\db.mdb"
    ''' <summary>
    ''' Set only by ConnectToDatabase; the other methods here open their own local connections
    ''' instead.
    ''' </summary>
    Dim myMDBConnection As OleDbConnection

    Const version As Integer = 2


    ''' <summary>
    ''' Opens a connection to the working database and stores it in myMDBConnection, leaving it open
    ''' for the caller.
    ''' </summary>
    Private Sub ConnectToDatabase()
        Dim cn As New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & docPath(PATH_DATABASE) & ";")
        myMDBConnection = cn
        myMDBConnection.Open()
    End Sub

    ''' <summary>
    ''' Rebuilt on every call, so each method's connection points at whatever docPath currently
    ''' resolves for PATH_DATABASE.
    ''' </summary>
    Private Function Db_connString() As String
        Return "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & docPath(PATH_DATABASE) & ";Persist Security Info=True"
    End Function

    ''' <summary>
    ''' Order matters: the file copy must come first, because DoesFieldExist opens the working
    ''' database and would fail if it did not exist yet.
    ''' </summary>
    Public Sub UpdateDatabase()
        ' Copying only when the file is absent keeps existing user data. This step is outside any
        ' Try, so a failed copy propagates to the caller.
        If My.Computer.FileSystem.FileExists(docPath(PATH_DATABASE)) = False Then
            My.Computer.FileSystem.CopyFile(appPath(PATH_DATABASE_INSTALL), docPath(PATH_DATABASE))
        End If

        ' Only linkhttp is checked, so soul_box is added only in the same run that adds linkhttp.
        ' DoesFieldExist runs outside the Try, so its exceptions reach the caller.
        If Not DoesFieldExist("mods", "linkhttp", Db_connString()) Then
            Try
                'MANAGE V.2
                Dim objCmd As OleDbCommand
                Dim Sql As String
                'AGGIUNGI NUOVI CAMPI PER V2
                Dim cn As New OleDbConnection(Db_connString())
                cn.Open()

                Sql = "ALTER TABLE mods ADD COLUMN linkhttp text;"
                objCmd = New OleDbCommand(Sql, cn)
                LogWriter.WriteDebug("UpdateDatabase(Sql=" & Sql & ")")
                objCmd.ExecuteNonQuery()

                Sql = "ALTER TABLE mods ADD COLUMN soul_box number"
                objCmd = New OleDbCommand(Sql, cn)
                objCmd.ExecuteNonQuery()

                ' Newly added columns are Null in existing rows; this sets soul_box to 0 on every
                ' row with a positive id.
                Sql = "UPDATE mods SET soul_box=0 where id>0"
                objCmd = New OleDbCommand(Sql, cn)
                objCmd.ExecuteNonQuery()

                cn.Close()
                objCmd.Dispose()

            Catch ex As Exception
                ' A failure here is logged only, and the favorite block below still runs.
                LogWriter.WriteDebug("UpdateDatabase(), ERROR: " & ex.Message)
            End Try
        End If


        ' Independent of the linkhttp block, so a database that already has linkhttp but lacks
        ' favorite still gets favorite.
        If Not DoesFieldExist("mods", "favorite", Db_connString()) Then
            Try
                'MANAGE PREFERITI
                Dim objCmd As OleDbCommand
                Dim Sql As String
                Dim cn As New OleDbConnection(Db_connString())
                cn.Open()

                Sql = "ALTER TABLE mods ADD COLUMN favorite number;"
                objCmd = New OleDbCommand(Sql, cn)
                LogWriter.WriteDebug("UpdateDatabase(Sql=" & Sql & ")")
                objCmd.ExecuteNonQuery()
                ' Backfills existing rows with 0, as for soul_box above.
                Sql = "UPDATE mods SET favorite=0 where id>0"
                objCmd = New OleDbCommand(Sql, cn)
                objCmd.ExecuteNonQuery()

                cn.Close()
                objCmd.Dispose()

            Catch ex As Exception
                LogWriter.WriteDebug("UpdateDatabase(), ERROR: " & ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the id of the lowest-id row whose nome matches, or 0 when no row matches or any
    ''' error occurs. For example, rows with ids 3 and 7 both named "x" give 3.
    ''' </summary>
    Public Function Db_CheckIfModExists(nome As String) As Integer
        Try
            Dim cn As New OleDbConnection(Db_connString())
            cn.Open()
            Dim colName As String
            Dim Sql As String
            Dim id As Integer = 0
            Sql = "SELECT * FROM mods WHERE nome=@nome ORDER BY id ASC"
            colName = "nome"
            Dim myReader As OleDbDataReader
            ' The name is converted the same way Db_SetDatiMod stores it, so the comparison sees
            ' the stored form.
            Dim value As String = conversionTools.Convert_TextToDb(nome)
            Dim objCmd As New OleDbCommand(Sql, cn)
            ' OLE DB binds parameters by position rather than by name, so order must follow the
            ' placeholders in the SQL.
            objCmd.Parameters.AddWithValue("@" & colName, value)
            objCmd.CommandType = CommandType.Text
            myReader = objCmd.ExecuteReader()
            If myReader.hasrows Then
                myReader.Read()
                ' The id is read as a string and implicitly converted to Integer on assignment.
                id = myReader("id").ToString()
            End If
            myReader.Close()
            cn.Close()
            Return id
        Catch ex As Exception
            LogWriter.WriteDebug("Db_CheckIfModExists(), ERROR: " & ex.Message)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Returns the first matching row by ascending id. When there is no match it returns a new item
    ''' with id set to 0, which callers can test. On an exception it returns whatever item existed
    ''' when the error occurred.
    ''' </summary>
    Public Function Db_GetDatiMod(nome As String) As Statics.Dati_mods
        Dim item As Statics.Dati_mods = New Statics.Dati_mods()
        Try
            Dim cn As New OleDbConnection(Db_connString())
            cn.Open()
            Dim colName As String
            Dim Sql As String
            Dim myReader As OleDbDataReader

            Sql = "SELECT * FROM mods WHERE nome=@nome ORDER BY id ASC"
            colName = "nome"
            Dim value As String = conversionTools.Convert_TextToDb(nome)
            Dim objCmd As New OleDbCommand(Sql, cn)
            objCmd.Parameters.AddWithValue("@" & colName, value)
            objCmd.CommandType = CommandType.Text
            myReader = objCmd.ExecuteReader()
            If myReader.hasrows Then
                myReader.Read()
                item = GetDatiModsFromReader(myReader)
            Else
                item.id = 0
            End If
            LogWriter.WriteDebug("Db_GetDatiMod(Cmd8)")
            'chiudo connessione
            myReader.Close()
            cn.Close()

        Catch ex As Exception
            LogWriter.WriteDebug("Db_GetDatiMod(), ERROR: " & ex.Message)
        End Try
        Return item
    End Function

    ''' <summary>
    ''' Returns Dati_mods items for rows with a non-empty mod_path. A row with Null or '' fails the
    ''' comparison mod_path &gt; ''. The list is empty when nothing matches and may be partial if a
    ''' read fails midway.
    ''' </summary>
    Public Function Db_GetListDatiMod(order As String) As ArrayList
        Dim list As New ArrayList
        Try
            Dim cn As New OleDbConnection(Db_connString())
            cn.Open()
            Dim Sql As String
            ' A non-empty order is appended verbatim as the ORDER BY clause, for example "titolo
            ' DESC"; an empty string falls back to nome ascending.
            If order.Length > 0 Then
                Sql = "SELECT * FROM mods WHERE mod_path>@mod_path ORDER BY " & order
            Else
                Sql = "SELECT * FROM mods WHERE mod_path>@mod_path ORDER BY nome ASC"
            End If 
            Dim objCmd As New OleDbCommand(Sql, cn)
            objCmd.Parameters.AddWithValue("@mod_path", "")
            objCmd.CommandType = CommandType.Text

            Dim myReader = objCmd.ExecuteReader()
            If myReader.hasrows Then
                Do While myReader.Read()
                    list.Add(GetDatiModsFromReader(myReader))
                Loop
            End If

            'chiudo connessione
            myReader.Close()
            cn.Close()

        Catch ex As Exception
            LogWriter.WriteDebug("Db_GetDatiMod(), ERROR: " & ex.Message)
        End Try
        Return list
    End Function

    ''' <summary>
    ''' The reader must already be positioned on a row. Every column is read through ToString, so
    ''' DBNull becomes an empty string before being assigned to the Dati_mods fields.
    ''' </summary>
    Private Function GetDatiModsFromReader(ByRef TheDataReader As OleDbDataReader) As Statics.Dati_mods
        Dim newmod As New Statics.Dati_mods()
        newmod.id = TheDataReader("id").ToString()
        newmod.nome = conversionTools.Convert_DbToText(TheDataReader("nome").ToString())
        newmod.titolo = conversionTools.Convert_DbToText(TheDataReader("titolo").ToString())
        newmod.dimensione = TheDataReader("dimensione").ToString()
        newmod.porte = TheDataReader("porte").ToString()
        newmod.pozioni = TheDataReader("pozioni").ToString()
        newmod.difficolta = TheDataReader("difficolta").ToString()
        newmod.teleport = TheDataReader("teleport").ToString()
        newmod.miglioramento = TheDataReader("miglioramento").ToString()
        newmod.ambiente = TheDataReader("ambiente").ToString()
        newmod.armi_personalizzate = TheDataReader("armi_personalizzate").ToString()
        newmod.single_player = TheDataReader("single_player").ToString()
        newmod.gun_mode = TheDataReader("gun_mode").ToString()
        newmod.descrizione = conversionTools.Convert_DbToText(TheDataReader("descrizione").ToString())
        newmod.quests = TheDataReader("quests").ToString()
        newmod.visite = TheDataReader("visite").ToString()
        newmod.ultima_visita = TheDataReader("ultima_visita").ToString()
        newmod.mod_path = conversionTools.Convert_DbToText(TheDataReader("mod_path").ToString())
        newmod.bonus = TheDataReader("bonus").ToString()
        newmod.end_game = TheDataReader("end_game").ToString()
        newmod.cassa = TheDataReader("cassa").ToString()
        newmod.cani = TheDataReader("cani").ToString()
        ' The database column linkhttp maps to the link field. It exists only after UpdateDatabase
        ' has run, and so do soul_box and favorite.
        newmod.link = conversionTools.Convert_DbToText(TheDataReader("linkhttp").ToString())
        newmod.soul_box = TheDataReader("soul_box").ToString()
        newmod.immagine = conversionTools.Convert_DbToText(TheDataReader("immagine").ToString())
        newmod.favorite = TheDataReader("favorite").ToString()

        Return newmod
    End Function

    ''' <summary>
    ''' Inserts a new row when datiMod.id is 0 or less, otherwise updates the row with that id.
    ''' Every column is written from datiMod, so all of its fields must be filled in before the
    ''' call.
    ''' </summary>
    Public Sub Db_SetDatiMod(datiMod As Statics.Dati_mods)

        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            If datiMod.id > 0 Then
                Sql = "UPDATE mods SET nome=@nome, titolo=@titolo, dimensione=@dimensione, porte=@porte, pozioni=@pozioni, difficolta=@difficolta, teleport=@teleport, miglioramento=@miglioramento, ambiente=@ambiente, armi_personalizzate=@armi_personalizzate, single_player=@single_player, gun_mode=@gun_mode, descrizione=@descrizione, quests=@quests, visite=@visite, ultima_visita=@ultima_visita, mod_path=@mod_path, bonus=@bonus, end_game=@end_game, cassa=@cassa, cani=@cani, linkhttp=@linkhttp, soul_box=@soul_box, favorite=@favorite, immagine=@immagine  WHERE id=@id"
            Else
                Sql = "INSERT INTO mods (nome, titolo, dimensione, porte, pozioni, difficolta, teleport, miglioramento, ambiente, armi_personalizzate, single_player, gun_mode, descrizione, quests, visite, ultima_visita, mod_path, bonus, end_game, cassa, cani, linkhttp, soul_box, favorite, immagine) VALUES (@nome, @titolo, @dimensione, @porte, @pozioni, @difficolta, @teleport, @miglioramento, @ambiente, @armi_personalizzate, @single_player, @gun_mode, @descrizione, @quests, @visite, @ultima_visita, @mod_path, @bonus, @end_game, @cassa, @cani, @linkhttp, @soul_box, @favorite, @immagine)"
            End If
            LogWriter.WriteDebug("Db_SetDatiMod(Sql=" & Sql & ")")

            Dim objCmd As New OleDbCommand(sql, cn)
            ' Parameters are added in the same order as the placeholders in both SQL forms, which
            ' positional OLE DB binding requires. If(x, "") turns a Nothing result into an empty
            ' string.
            objCmd.Parameters.AddWithValue("@nome", If(conversionTools.Convert_TextToDb(datiMod.nome), ""))
            objCmd.Parameters.AddWithValue("@titolo", If(conversionTools.Convert_TextToDb(datiMod.titolo), ""))
            objCmd.Parameters.AddWithValue("@dimensione", datiMod.dimensione)
            objCmd.Parameters.AddWithValue("@porte", datiMod.porte)
            objCmd.Parameters.AddWithValue("@pozioni", datiMod.pozioni)
            objCmd.Parameters.AddWithValue("@difficolta", datiMod.difficolta)
            objCmd.Parameters.AddWithValue("@teleport", datiMod.teleport)
            objCmd.Parameters.AddWithValue("@miglioramento", datiMod.miglioramento)
            objCmd.Parameters.AddWithValue("@ambiente", datiMod.ambiente)
            objCmd.Parameters.AddWithValue("@armi_personalizzate", datiMod.armi_personalizzate)
            objCmd.Parameters.AddWithValue("@single_player", datiMod.single_player)
            objCmd.Parameters.AddWithValue("@gun_mode", datiMod.gun_mode)
            objCmd.Parameters.AddWithValue("@descrizione", If(conversionTools.Convert_TextToDb(datiMod.descrizione), ""))
            objCmd.Parameters.AddWithValue("@quests", datiMod.quests)
            objCmd.Parameters.AddWithValue("@visite", datiMod.visite)
            ' Stored as given, without going through conversionTools.
            objCmd.Parameters.AddWithValue("@ultima_visita", If(datiMod.ultima_visita, ""))
            ' Here Nothing is replaced by an empty string before conversion, whereas the other
            ' text fields replace a Nothing result after conversion.
            objCmd.Parameters.AddWithValue("@mod_path", conversionTools.Convert_TextToDb(If(datiMod.mod_path, "")))
            objCmd.Parameters.AddWithValue("@bonus", datiMod.bonus)
            objCmd.Parameters.AddWithValue("@end_game", datiMod.end_game)
            objCmd.Parameters.AddWithValue("@cassa", datiMod.cassa)
            objCmd.Parameters.AddWithValue("@cani", datiMod.cani)
            objCmd.Parameters.AddWithValue("@linkhttp", If(conversionTools.Convert_TextToDb(datiMod.link), ""))
            objCmd.Parameters.AddWithValue("@soul_box", datiMod.soul_box)
            objCmd.Parameters.AddWithValue("@favorite", datiMod.favorite)
            objCmd.Parameters.AddWithValue("@immagine", If(conversionTools.Convert_TextToDb(datiMod.immagine), ""))
            ' @id is added only for the UPDATE and comes last because its placeholder is in the
            ' trailing WHERE clause; the INSERT has no id placeholder.
            If datiMod.id > 0 Then
                objCmd.Parameters.AddWithValue("@id", datiMod.id)
            End If
            ' The connection is opened only after the command is fully built, and any failure is
            ' logged and swallowed.
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_SetDatiMod(), ERROR: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites only mod_path and immagine for a single row, matched by id. Values are added in SET
    ''' order and then id, to match the positions of the placeholders.
    ''' </summary>
    Public Sub Db_UpdateDatiModPathAndImage(id As Integer, path As String, image As String)

        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            Sql = "UPDATE mods SET mod_path=@mod_path, immagine=@immagine  WHERE id=@id"
            Dim objCmd As New OleDbCommand(sql, cn)
            objCmd.Parameters.AddWithValue("@mod_path", If(conversionTools.Convert_TextToDb(path), ""))
            objCmd.Parameters.AddWithValue("@immagine", If(conversionTools.Convert_TextToDb(image), ""))
            objCmd.Parameters.AddWithValue("@id", id)
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_SetDatiModPath(), ERROR: id=" & id & " path=" & path & " image=" & image)
            LogWriter.WriteDebug("Db_SetDatiModPath(), ERROR: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Matches on the converted name, so every row sharing that nome gets the new image.
    ''' </summary>
    Public Sub Db_UpdateDatiModImage(nome As String, image As String)

        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            Sql = "UPDATE mods SET immagine=@immagine  WHERE nome=@nome"
            Dim objCmd As New OleDbCommand(sql, cn)
            objCmd.Parameters.AddWithValue("@immagine", If(conversionTools.Convert_TextToDb(image), ""))
            objCmd.Parameters.AddWithValue("@nome", conversionTools.Convert_TextToDb(If(nome, "")))
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_UpdateDatiModImage(), ERROR: nome=" & nome & " image=" & image)
            LogWriter.WriteDebug("Db_UpdateDatiModImage(), ERROR: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Blanks mod_path on every row, after which Db_GetListDatiMod returns nothing until paths are
    ''' written again.
    ''' </summary>
    Public Sub Db_SetDatiModPathToNull()

        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            Sql = "UPDATE mods SET mod_path=''"
            Dim objCmd As New OleDbCommand(sql, cn)
            objCmd.Parameters.AddWithValue("@mod_path", "")
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_SetDatiModPathToNull(), ERROR: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Adds one to visite and stamps ultima_visita with the current time converted by
    ''' DateConvert_DateToDb for every row with that name. A row whose visite is Null stays Null,
    ''' because Null+1 is Null in Jet SQL.
    ''' </summary>
    Public Sub Db_SetDatiModVisiteIncrement(nome As String)

        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            Sql = "UPDATE mods SET visite=visite+1, ultima_visita=@ultima_visita  WHERE nome=@nome"
            Dim objCmd As New OleDbCommand(sql, cn)
            objCmd.Parameters.AddWithValue("@ultima_visita", If(conversionTools.DateConvert_DateToDb(Now), ""))
            objCmd.Parameters.AddWithValue("@nome", If(conversionTools.Convert_TextToDb(nome), ""))
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_SetDatiModVisiteIncremant(), ERROR: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills linkhttp only where it is empty. An existing 'a' stays 'a', while '' or Null (Null
    ''' &lt;&gt; '' is not true) is replaced with the new link.
    ''' </summary>
    Public Sub Db_UpdateDatiModLinkByName(nome As String, link As String)
        Try
            Dim connstring As String = Db_connString()
            Dim cn As New OleDbConnection(connstring)
            Dim Sql As String
            Sql = "UPDATE mods SET linkhttp = IIF(linkhttp <> '', linkhttp, @linkhttp) WHERE nome=@nome"
            Dim objCmd As New OleDbCommand(sql, cn)
            ' Added first because @linkhttp comes before @nome in the SQL text.
            objCmd.Parameters.AddWithValue("@linkhttp", If(conversionTools.Convert_TextToDb(link), ""))
            objCmd.Parameters.AddWithValue("@nome", conversionTools.Convert_TextToDb(If(nome, "")))
            cn.Open()
            objCmd.ExecuteNonQuery()
            cn.Close()
        Catch ex As Exception
            LogWriter.WriteDebug("Db_UpdateDatiModLinkByName(), ERROR: nome=" & nome & " link=" & link)
            LogWriter.WriteDebug("Db_UpdateDatiModLinkByName(), ERROR: " & ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Asks the provider's Tables schema with the restriction array ordered as catalog, schema,
    ''' table name and table type. Because the type is left as Nothing, a table of any type with
    ''' that name counts. There is no error handling, so connection failures reach the caller.
    ''' </summary>
    Function DoesTableExist(tblName As String, cnnStr As String) As Boolean
        '-----------------------------------------------------
        ' Purpose: Check if the specified table exists
        '   Inputs: tblName     e.g. "Employees"
        '           cnnStr      connection string to back end database
        '  Returns: True if table exists in the database
        '-----------------------------------------------------
        Dim cnn            As OleDbConnection
        Dim rst            As DataTable
        Dim fReturn        As Boolean

        cnn = New OleDbConnection( cnnStr)
        cnn.Open

        ' Any returned row means a table with that name exists.
        rst = cnn.GetSchema( "Tables", New String() {Nothing,  Nothing, tblName, Nothing})
        If rst.Rows.Count = 0
            fReturn = False
        Else
            fReturn = True
        End If

        rst.Dispose

        cnn.Close
        cnn.Dispose

        DoesTableExist = fReturn
    End Function

    ''' <summary>
    ''' Reads the column set of the table rather than querying the schema, and reports whether
    ''' fldName is among the columns. A missing table or a failed connection raises an exception to
    ''' the caller.
    ''' </summary>
    Function DoesFieldExist(tblName As String, fldName As String, cnnStr As String) As Boolean
        '-----------------------------------------------------
        ' Purpose: Check if the specified field exists in a given table.
        '   Inputs: tblName     the table
        '           fldName     the field
        '           cnnStr      connection string to back end database
        '  Returns: True if the the specified field exists in a given table.
        '-----------------------------------------------------
        Dim cnn            As OleDbConnection
        Dim rst            As DataTable
        Dim fReturn        As Boolean
        Dim strSQL         As String

        cnn = New OleDbConnection( cnnStr)
        cnn.Open

        rst = New DataTable
        ' TOP 1 keeps the read small, since only the column definitions are needed, not the data.
        strSQL = "Select TOP 1 * from " & tblName
        Dim dataAdapter As OleDbDataAdapter = new OleDbDataAdapter(strSQL, cnn)
        ' Fill creates the table's columns even when the query returns no rows, so an empty table
        ' still reports its fields.
        dataAdapter.Fill(rst)

        ' IndexOf returns -1 when no column has that name.
        Dim ColumnIdx As Integer = rst.Columns.IndexOf(fldName)
        If ColumnIdx = -1 Then
            fReturn = false
        Else
            fReturn = true
        End If
        rst.Dispose

        cnn.Close
        cnn.Dispose

        DoesFieldExist = fReturn
    End Function

End Module
