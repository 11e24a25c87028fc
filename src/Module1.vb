Imports System.IO
Imports System.Text
Imports System.Data.OleDb
Namespace GYM
Module Module1
    ''' <summary>
    ''' Shared by every data method, so only one connection exists; enlace must run once before any
    ''' other method so that the connection string is set, because most methods call Open on it.
    ''' </summary>
    Public conexion As New OleDbConnection
    ''' <summary>
    ''' Reused and replaced by the insert, update and delete helpers; each call builds a new command
    ''' and assigns it here, so its value after a call is the last statement run.
    ''' </summary>
    Public comando As New OleDbCommand
    Dim datoss As New DataSet
    ''' <summary>
    ''' Shared reader; a reader holds the connection while open, so each method that uses it closes
    ''' it before returning so that later commands on the same connection can run.
    ''' </summary>
    Public leer As OleDbDataReader
    Public adaptador As OleDbDataAdapter
    ''' <summary>
    ''' Reassigned by every search method; callers that read it after a search get the adapter of
    ''' the most recent query.
    ''' </summary>
    Public adap As OleDbDataAdapter
    ''' <summary>
    ''' Set only after Open succeeds, so it reads "conectado" only once a connection has actually
    ''' opened.
    ''' </summary>
    Public estado As String
#Region "Entre conexiones"

    Sub enlace()
        ' The database file is looked for next to the running executable, not in the current
        ' working directory, so launching from another folder still finds it.
        Dim d As String = Application.ExecutablePath
        Dim ph As String = Path.GetDirectoryName(d)
        ' The Jet 4.0 OLE DB provider is available only to 32-bit processes, so the program must
        ' run as 32-bit for Open to succeed.
        conexion.ConnectionString = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source=" & ph & "\base.mdb"
        ' Throws if the file is missing or the provider is absent; in that case estado is not set.
        conexion.Open()

        estado = "conectado"
    End Sub


#End Region
#Region "Encriptar"
    ''' <summary>
    ''' Reverses Encriptar: the input is Base64 text, is decoded to bytes, decrypted with Triple DES
    ''' using the same key and IV, and the resulting bytes are read as UTF-8; invalid Base64 or data
    ''' made with another key or IV throws.
    ''' </summary>
    Function Desencriptar(ByVal Input As String) As String

        Const IV3DES As String = "qualityi"
        Const Key3DES As String = "rpaSPvIvVLlrcmtzPU9/c67Gkj7yL1S5"

        ' The IV comes from the ASCII bytes of an 8-character constant, which matches the 8-byte
        ' block size that Triple DES requires; a different length would be rejected when assigned
        ' to DES.IV.
        Dim DESiv() As Byte = Encoding.ASCII.GetBytes(IV3DES)
        ' The key is Base64-decoded, so its byte length depends on the decoded text; both
        ' functions must use identical key and IV constants or decryption fails with a padding
        ' error.
        Dim DESkey() As Byte = Convert.FromBase64String(Key3DES)
        Dim input_byte_array() As Byte = Convert.FromBase64String(Input)

        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        DES.Key = DESkey
        DES.IV = DESiv
        Dim cryptTransform As System.Security.Cryptography.ICryptoTransform
        Dim decrypted_byte_array() As Byte

        cryptTransform = DES.CreateDecryptor()

        ' TransformFinalBlock also removes the padding added on encryption, so the output has the
        ' original length.
        decrypted_byte_array = cryptTransform.TransformFinalBlock(input_byte_array,
        0, input_byte_array.Length)

        Return Encoding.UTF8.GetString(decrypted_byte_array)

    End Function
    ''' <summary>
    ''' Turns a string into UTF-8 bytes, encrypts them with Triple DES in the provider's default
    ''' mode and padding, and returns Base64 text suitable for storing in a text column; the same
    ''' input always gives the same output because key and IV are fixed.
    ''' </summary>
    Function Encriptar(ByVal Input As String) As String

        Const IV3DES As String = "qualityi"
        Const Key3DES As String = "rpaSPvIvVLlrcmtzPU9/c67Gkj7yL1S5"

        Dim DESiv() As Byte = Encoding.ASCII.GetBytes(IV3DES)
        Dim DESkey() As Byte = Convert.FromBase64String(Key3DES)
        Dim input_byte_array() As Byte = Encoding.UTF8.GetBytes(Input)

        Dim DES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        DES.Key = DESkey
        DES.IV = DESiv
        Dim cryptTransform As System.Security.Cryptography.ICryptoTransform
        Dim encrypted_byte_array() As Byte

        cryptTransform = DES.CreateEncryptor()

        encrypted_byte_array = cryptTransform.TransformFinalBlock(input_byte_array,
        0, input_byte_array.Length)

        Return Convert.ToBase64String(encrypted_byte_array)

    End Function
#End Region
#Region "Verificar usuarios"

    ''' <summary>
    ''' Returns either the success message or the exception message, so callers compare the text to
    ''' tell success from failure; the error is also shown to the user in a message box.
    ''' </summary>
    Public Function insertarUSUARIOS(ByVal usuario As String, ByVal contrasena As String) As String
        Dim qregistroUSU As String = "Se insertó correctamente"

        Try

            ' Uses the shared connection without opening it, so enlace or another method must have
            ' left it open.
            Dim obtenidos As New OleDbCommand("Insert into USUARIOS(usuario,clave) values (@usuario,@clave)", conexion)
            ' Null arguments are stored as empty strings instead of database nulls.
            obtenidos.Parameters.AddWithValue("@usuario", If(usuario, ""))
            obtenidos.Parameters.AddWithValue("@clave", If(contrasena, ""))
            obtenidos.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox(ex.ToString)
            qregistroUSU = ex.Message
        End Try

        Return qregistroUSU

    End Function

    Public Function modUSUARIOS(ByVal usuario As String, ByVal contrasena As String) As String
        Dim qregmodUSU As String = "Se modifico correctamente"
        Try
            Dim obtenidos As New OleDbCommand("UPDATE USUARIOS set [clave] = @clave where [usuario] = @usuario", conexion)
            obtenidos.Parameters.AddWithValue("@clave", If(contrasena, ""))
            obtenidos.Parameters.AddWithValue("@usuario", If(usuario, ""))
            ' When no row matches the user, nothing changes and the success message is still
            ' returned.
            obtenidos.ExecuteNonQuery()
        Catch ex As Exception
            MsgBox(ex.ToString)
            qregmodUSU = ex.Message
        End Try
        Return qregmodUSU

    End Function
    ''' <summary>
    ''' Returns True when at least one USUARIOS row has this user name; any error is shown and
    ''' reported as False, so a failed query looks the same as a missing user.
    ''' </summary>
    Public Function verificarUsuario(ByVal usuario As String) As Boolean
        Dim existe As Boolean = False
        Try
            Dim obtener As New OleDbCommand("Select  *  from usuarios Where usuario = @usuario", conexion)
            obtener.Parameters.AddWithValue("@usuario", If(usuario, ""))
            ' The reader is kept in the shared field; if Read throws, the Catch runs before Close,
            ' leaving the reader open for the next command on this connection.
            leer = obtener.ExecuteReader

            If (leer.Read() = True) Then
                existe = True

            Else
                existe = False
            End If
            leer.Close()

        Catch ex As Exception
            MsgBox(ex.ToString())

        End Try
        Return existe
    End Function

    ''' <summary>
    ''' Same lookup as verificarUsuario; it differs only in the text shown when an error occurs.
    ''' </summary>
    Public Function existeUsuario(ByVal usuario As String) As Boolean
        Dim existe As Boolean = False

        Try
            Dim consulta As New OleDbCommand("select * from usuarios where usuario = @usuario", conexion)
            consulta.Parameters.AddWithValue("@usuario", If(usuario, ""))
            leer = consulta.ExecuteReader
            If leer.Read = True Then
                existe = True
            Else
                existe = False
            End If

            leer.Close()

        Catch ex As Exception
            MsgBox("Error en la funcion existeUsuario: " & ex.ToString)
        End Try
        Return existe
    End Function

    ''' <summary>
    ''' Returns the stored clave text for the user, or an empty string when there is no such user or
    ''' the query fails, so an empty result cannot tell a missing user from an empty stored value.
    ''' </summary>
    Public Function obtenerContrasena(ByVal usuario As String) As String
        Dim contrasenas As String = ""

        Try
            Dim obtener As New OleDbCommand("Select clave from usuarios where usuario=@usuario", conexion)
            obtener.Parameters.AddWithValue("@usuario", If(usuario, ""))
            leer = obtener.ExecuteReader

            If leer.Read = True Then
                ' Reading by column name; a null clave becomes an empty string through ToString on
                ' DBNull.
                contrasenas = leer("clave").ToString

            Else
                contrasenas = ""
            End If

            leer.Close()

        Catch ex As Exception
            MsgBox("Error en la funcion obtenerContrasena debido a: " & ex.ToString)
        End Try
        Return contrasenas
    End Function
#End Region
#Region "Funciones forma de pago"
    'llena el combo de la forma de pago
    Sub cargarpagos(ByVal combo As ComboBox)
        ' Runs on the shared connection as it is, without closing and reopening it first, so it
        ' must already be open.
        Dim cargarcb As New OleDbCommand("SELECT [Forma de pago] from formadepago", conexion)
        leer = cargarcb.ExecuteReader
        While leer.Read
            ' Items are appended without clearing the combo first, so calling this twice lists
            ' every payment form twice.
            combo.Items.Add(leer("forma de pago"))
        End While
        leer.Close()
    End Sub
    'buscar conceptos y formas de pago
    Function buscarforma(ByVal busqueda As String) As DataTable
        ' Closing first and ignoring errors resets the shared connection whatever its state, so
        ' the following Open never fails because the connection is already open; this
        ' close-then-open pattern repeats throughout the module.
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("select * from formadepago where [Forma de pago] Like @busqueda ORDER BY ID_Forma ASC", conexion)
        ' Wrapping the text in % makes it a contains match; an empty search gives "%%", which
        ' returns every row in ID_Forma order.
        adap.SelectCommand.Parameters.AddWithValue("@busqueda", "%" & busqueda & "%")
        adap.Fill(query)
        Return query

    End Function
    'insertar conceptos y formas de pago
    Function ingresarforma(ByVal formapago As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se actualizaron los datos correctamente"

        Dim sqlInsert As String = "INSERT INTO formadepago ([Forma de pago])"
        Dim sqlValues As String = "VALUES (@formapago)"
        ' vbCr only separates the two halves of the statement as whitespace; without it the column
        ' list and VALUES would run together into invalid SQL.
        Dim query As String = sqlInsert + vbCr + sqlValues
        comando = New OleDbCommand(query, conexion)
        comando.Parameters.AddWithValue("@formapago", formapago)
        ' Errors are not caught here, so a failed insert propagates to the caller instead of
        ' returning a message.
        comando.ExecuteNonQuery()

        Return reg

    End Function
    'eliminar conceptos y formas de pago
    Function eliminarforma(ByVal ID As Integer) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se elimino el registro"

        ' The ID is an Integer concatenated into the text, so it can only produce a numeric
        ' condition; a nonexistent ID deletes nothing and still returns the message.
        comando = New OleDbCommand("delete formadepago from formadepago where [ID_Forma] = " & ID, conexion)

        comando.ExecuteNonQuery()

        Return reg
    End Function
#End Region
#Region "Funciones de Socios"

    ''' <summary>
    ''' Exact-name match on Socio, used to check whether a member name already exists; an empty
    ''' table means no match.
    ''' </summary>
    Function buscarcomprobarnom(ByVal Socio As String) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("select * from socios where [Socio] = @Socio", conexion)
        adap.SelectCommand.Parameters.AddWithValue("@Socio", If(Socio, ""))
        adap.Fill(query)
        Return query

    End Function
    Function buscar(ByVal busqueda As String, ByVal Estado As String) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        ' AND binds tighter than OR, so this reads (ID like pattern and Estado) or (Socio like
        ' pattern and Estado); for busqueda "12" and Estado "ACTIVO" it returns active members
        ' whose ID or name contains "12".
        adap = New OleDbDataAdapter("select * from socios where [ID] Like @busqueda1 and [Estado] = @Estado1 or [Socio] Like @busqueda2 and [Estado] = @Estado2 ORDER BY ID ASC", conexion)
        ' Four parameters are added in the order their placeholders appear, because OleDb binds by
        ' position; the pattern and the state each appear twice for that reason.
        adap.SelectCommand.Parameters.AddWithValue("@busqueda1", "%" & busqueda & "%")
        adap.SelectCommand.Parameters.AddWithValue("@Estado1", If(Estado, ""))
        adap.SelectCommand.Parameters.AddWithValue("@busqueda2", "%" & busqueda & "%")
        adap.SelectCommand.Parameters.AddWithValue("@Estado2", If(Estado, ""))
        adap.Fill(query)
        Return query

    End Function

    ''' <summary>
    ''' Loads the whole pagos table; any error, including one from Close or Open, is swallowed and
    ''' an empty table is returned.
    ''' </summary>
    Public Function obtenerPagosParaMes() As DataTable
        Dim query As New DataTable()

        Try
            conexion.Close()
            conexion.Open()

            Dim consulta As String = "SELECT * FROM pagos"

            ' Crear un objeto OleDbDataAdapter para ejecutar la consulta y llenar el DataTable
            Using adapter As New OleDbDataAdapter(consulta, conexion)
                adapter.Fill(query)
            End Using

        Catch ex As Exception
        End Try

        Return query
    End Function

    ''' <summary>
    ''' Like buscar, but matches the pattern only against the ID column, not the name.
    ''' </summary>
    Function buscar2(ByVal busqueda As String, ByVal Estado As String) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("select * from socios where [ID] Like @busqueda and [Estado] = @Estado ORDER BY ID ASC", conexion)
        adap.SelectCommand.Parameters.AddWithValue("@busqueda", "%" & busqueda & "%")
        adap.SelectCommand.Parameters.AddWithValue("@Estado", If(Estado, ""))
        adap.Fill(query)
        Return query

    End Function
    ''' <summary>
    ''' The month text is matched as a substring of the stored Fecha, so the result depends on how
    ''' dates are stored as text; the ID is concatenated because it is an Integer.
    ''' </summary>
    Function buscarpagomes(ByVal ID As Integer, ByVal Fechames As String) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("Select * from pagos where [ID_Socio] = " & ID & " and [Fecha] like @Fechames", conexion)
        adap.SelectCommand.Parameters.AddWithValue("@Fechames", "%" & Fechames & "%")
        adap.Fill(query)
        Return query
    End Function
    ''' <summary>
    ''' Parses with the current culture's date format and returns the month 1 to 12, or -1 when the
    ''' text is not a date, so callers must check for -1.
    ''' </summary>
    Function ObtenerMesDesdeFecha(ByVal fecha As String) As Integer

        Dim fechaDateTime As DateTime
        If DateTime.TryParse(fecha, fechaDateTime) Then

            Return fechaDateTime.Month
        Else

            Return -1
        End If
    End Function
    Function buscarPagosParaSociosYMeses(ByVal socios As List(Of Integer), ByVal meses As List(Of Integer), ByVal año As String) As DataTable
        Try
            ' Only opens, ignoring the error if the connection is already open, unlike the other
            ' methods, which close first.
            conexion.Open()
        Catch ex As Exception
        End Try
        Dim query As New System.Text.StringBuilder()
        query.Append("SELECT * FROM pagos WHERE ")

        If socios.Count > 0 Then
            query.Append("[ID_Socio] IN (")
            query.Append(String.Join(",", socios))
            query.Append(") AND ")
        Else
            ' An empty member list becomes an always-false condition, so the query still parses
            ' and returns no rows.
            query.Append("1=0 AND ")
        End If

        Dim patrones As New List(Of String)
        query.Append("(")
        For Each mes As Integer In meses
            query.Append("[Fecha] LIKE @fecha")
            ' The parameter's number is taken from the pattern count before the pattern is added,
            ' so placeholder n always pairs with patrones(n).
            query.Append(patrones.Count)
            ' The pattern matches the month between slashes followed by the year, so month 1 does
            ' not also match months such as 11 or 12 as long as Fecha text has a slash before the
            ' month.
            patrones.Add("%/" & mes & "/" & año & "%")
            query.Append(" OR ")
        Next
        ' Eliminar la última ocurrencia de ' OR '; sin meses no hay pagos que buscar
        If meses.Count > 0 Then query.Remove(query.Length - 4, 4) Else query.Append("1=0")
        query.Append(")")

        Dim resultados As New DataTable
        adap = New OleDbDataAdapter(query.ToString(), conexion)
        ' Parameters are added in the same order as their placeholders, which is what OleDb's
        ' positional binding needs.
        For i As Integer = 0 To patrones.Count - 1
            adap.SelectCommand.Parameters.AddWithValue("@fecha" & i, patrones(i))
        Next
        adap.Fill(resultados)

        Return resultados
    End Function

    Function buscartodos() As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("select * from socios", conexion)
        adap.Fill(query)
        Return query
    End Function
    ''' <summary>
    ''' Returns True when a member with this ID exists; the loop reads every matching row, but one
    ''' is enough to set the result.
    ''' </summary>
    Function comprobar(ByVal ID As Integer) As Boolean
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim verificar As Boolean = False
        comando = New OleDbCommand("Select * from socios where [ID] = " & ID, conexion)
        leer = comando.ExecuteReader
        While leer.Read
            verificar = True
        End While
        leer.Close()
        Return verificar
    End Function

    ''' <summary>
    ''' New members always start with Estado set to "ACTIVO", which is the state the search methods
    ''' filter on.
    ''' </summary>
    Function ingresarsocio(ByVal ID As Integer, ByVal Socio As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se actualizaron los datos correctamente"

        Dim sqlInsert As String = "INSERT INTO socios (ID, Socio, Estado)"
        Dim sqlValues As String = "VALUES (@ID, @Socio, @Estado)"
        Dim query As String = sqlInsert + vbCr + sqlValues
        comando = New OleDbCommand(query, conexion)
        comando.Parameters.AddWithValue("@ID", ID)
        comando.Parameters.AddWithValue("@Socio", Socio)
        ' Errors such as a duplicate ID are not caught and reach the caller.
        comando.Parameters.AddWithValue("@Estado", "ACTIVO")
        comando.ExecuteNonQuery()

        Return reg

    End Function
    ''' <summary>
    ''' Parameters are ByRef, but neither is assigned, so the caller's variables are not changed.
    ''' </summary>
    Function actualizarsocio(ByRef ID As Integer, ByRef Socio As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()

        Dim msg As String = "Se actualizaron los datos correctamente"
        comando = New OleDbCommand("UPDATE socios set [Socio] = @Socio where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@Socio", If(Socio, ""))
        comando.ExecuteNonQuery()
        Return msg

    End Function
    Function actualizarscuota(ByRef ID As Integer, ByRef Ultimacuota As Date) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()

        Dim msg As String = "Se actualizaron los datos correctamente"
        ' The date is turned into text by the current culture and quoted, so how Jet reads it
        ' depends on that format matching what the database expects.
        comando = New OleDbCommand("UPDATE socios set [UltimaCuota] = '" & Ultimacuota & "' where [ID] = " & ID, conexion)
        comando.ExecuteNonQuery()
        Return msg

    End Function
    ''' <summary>
    ''' Does not delete the row; it only writes the given state, so the member stays in the table
    ''' and drops out of searches filtered by another state.
    ''' </summary>
    Function eliminarsocio(ByVal ID As Integer, ByVal estado As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se elimino el registro"

        comando = New OleDbCommand("UPDATE socios set [Estado] = @Estado where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@Estado", If(estado, ""))

        comando.ExecuteNonQuery()

        Return reg
    End Function

#End Region
#Region "Funciones de Pagos"
    ''' <summary>
    ''' Reads the highest payment ID from the open connection without reopening it; on an empty
    ''' table the result is DBNull, the cast to Integer throws, and the function falls through to
    ''' return 0.
    ''' </summary>
    Function MAxID_Pagos() As Integer
        Try
            Dim sqlConsulta As String = "SELECT Max(ID_Pagos) FROM pagos"
            Dim sqlComando As New OleDbCommand(sqlConsulta, conexion)

            Dim valor As Integer = sqlComando.ExecuteScalar
            Return valor

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Highest Cuota recorded for one member, or 0 when the member has no payments or the query
    ''' fails.
    ''' </summary>
    Function MAxID_Cuota(ByVal ID As Integer) As Integer
        Try
            Dim sqlConsulta As String = "SELECT Max(Cuota) FROM pagos where [ID_Socio] = " & ID
            Dim sqlComando As New OleDbCommand(sqlConsulta, conexion)

            Dim valor As Integer = sqlComando.ExecuteScalar
            Return valor

        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Last returns Fecha from the last row Jet reads for the member, which follows the table's
    ''' stored order, not the date order.
    ''' </summary>
    Function ultimafechaselec(ByVal ID As Integer) As Date
        Try
            Dim sqlConsulta As String = "SELECT Last(Fecha) FROM pagos where [ID_Socio] = " & ID
            Dim sqlComando As New OleDbCommand(sqlConsulta, conexion)
            Dim valor As Date = sqlComando.ExecuteScalar
            Return valor
        Catch
        End Try
        ' Reached only on error or an empty result; the literal is converted to Date with the
        ' current culture.
        Return "1/1/1899"
    End Function

    ''' <summary>
    ''' Same contains match on Fecha as buscarpagomes, with the parameter and the concatenated ID in
    ''' the opposite order.
    ''' </summary>
    Function buscarfecha(ByVal ID As Integer, ByVal fecha As String) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("Select * from pagos where [Fecha] like @fecha and [ID_Socio] = " & ID, conexion)
        adap.SelectCommand.Parameters.AddWithValue("@fecha", "%" & fecha & "%")
        adap.Fill(query)
        Return query

    End Function
    Function buscarpag() As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("Select * from pagos", conexion)
        adap.Fill(query)
        Return query

    End Function
    ''' <summary>
    ''' Newest-first order relies on Fecha being a date column; if it held text the sort would be
    ''' alphabetical.
    ''' </summary>
    Function buscarpagos(ByVal ID As Integer) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("Select * from pagos where [ID_Socio] = " & ID & "  ORDER BY Fecha DESC", conexion)
        adap.Fill(query)
        Return query
    End Function
    ''' <summary>
    ''' No Try: a failure propagates to the caller; a null Deuda or a missing member leaves DBNull
    ''' or Nothing to convert, where Nothing becomes 0 and DBNull throws.
    ''' </summary>
    Function BUSCARDEUDA(ByVal ID As Integer) As Integer
        Dim sqlConsulta As String = "SELECT [Deuda] from socios where [ID] = " & ID
        Dim sqlComando As New OleDbCommand(sqlConsulta, conexion)

        Dim valor As Integer = sqlComando.ExecuteScalar

        Return valor
    End Function

    Function ingresarpago(ByVal ID_Pagos As Integer, ByVal ID As Integer, ByVal Cuota As Integer, ByVal Pago As Integer, ByVal fecha As Date) As String
        Try
            conexion.Close()
        Catch
        End Try

        conexion.Open()

        Dim reg As String = "Se actualizaron los datos correctamente"

        ' Column order here decides which value each parameter fills, since OleDb ignores the
        ' placeholder names.
        Dim sqlInsert As String = "INSERT INTO pagos (ID_Pagos, ID_Socio, Cuota, Fecha, Importe)"

        Dim sqlValues As String = "VALUES (@ID_Pagos, @ID_Socio, @Importe, @Cuota, @Fecha)"

        Dim query As String = sqlInsert + vbCr + sqlValues

        comando = New OleDbCommand(query, conexion)
        ' Values are added as ID_Pagos, ID, Cuota, fecha, Pago, which by position fill ID_Pagos,
        ' ID_Socio, Cuota, Fecha and Importe in the column list; the names in VALUES do not take
        ' part in matching.
        comando.Parameters.AddWithValue("@ID_Pagos", ID_Pagos)
        comando.Parameters.AddWithValue("@ID_Socio", ID)
        comando.Parameters.AddWithValue("@Cuota", Cuota)
        comando.Parameters.AddWithValue("@Fecha", fecha)
        comando.Parameters.AddWithValue("@Importe", Pago)

        comando.ExecuteNonQuery()


        Return reg

    End Function

    ''' <summary>
    ''' Deletes by payment ID, so the caller must pass ID_Pagos, not the member ID.
    ''' </summary>
    Function eliminarpago(ByVal ID As Integer) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se elimino el registro"

        comando = New OleDbCommand("delete pagos from pagos where [ID_Pagos] = " & ID, conexion)

        comando.ExecuteNonQuery()

        Return reg
    End Function
#End Region
#Region "Funciones de ficha"
    ''' <summary>
    ''' Returns the fichas of one member, looked up by ID_Socio.
    ''' </summary>
    Function buscarficha(ByVal ID As Integer) As DataTable
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim query As New DataTable
        adap = New OleDbDataAdapter("Select * from ficha where [ID_Socio] = " & ID, conexion)
        adap.Fill(query)
        Return query
    End Function

    ''' <summary>
    ''' The ficha is linked to the member through ID_Socio; its own ID is not passed here, so the
    ''' database assigns it.
    ''' </summary>
    Function ingresarficha(ByVal ID As Integer, ByVal Test As String, ByVal D As String, ByVal I As String, ByVal observ As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se actualizaron los datos correctamente"


        Dim sqlInsert As String = "INSERT INTO ficha (ID_Socio, Test, D, I, Observaciones)"

        Dim sqlValues As String = "VALUES (@ID_Socio, @Test, @D, @I, @observ)"

        Dim query As String = sqlInsert + vbCr + sqlValues

        comando = New OleDbCommand(query, conexion)
        comando.Parameters.AddWithValue("@ID_Socio", ID)
        comando.Parameters.AddWithValue("@Test", Test)
        comando.Parameters.AddWithValue("@D", D)
        comando.Parameters.AddWithValue("@I", I)
        comando.Parameters.AddWithValue("@observ", observ)
        comando.ExecuteNonQuery()


        Return reg

    End Function

    ''' <summary>
    ''' The four modficha methods each update one ficha column and select the row by the ficha's own
    ''' ID, not by ID_Socio; callers must pass the ID read from buscarficha.
    ''' </summary>
    Function modficha1(ByVal ID As Integer, ByVal Test As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim msg As String = "Se actualizaron los datos correctamente"
        comando = New OleDbCommand("UPDATE ficha set [Test] = @Test where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@Test", If(Test, ""))
        comando.ExecuteNonQuery()
        Return msg

    End Function
    Function modficha2(ByVal ID As Integer, ByVal D As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim msg As String = "Se actualizaron los datos correctamente"
        comando = New OleDbCommand("UPDATE ficha set [D] = @D where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@D", If(D, ""))
        comando.ExecuteNonQuery()
        Return msg

    End Function
    Function modficha3(ByVal ID As Integer, ByVal I As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim msg As String = "Se actualizaron los datos correctamente"
        comando = New OleDbCommand("UPDATE ficha set [I] = @I where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@I", If(I, ""))
        comando.ExecuteNonQuery()
        Return msg

    End Function
    Function modficha4(ByVal ID As Integer, ByVal observ As String) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim msg As String = "Se actualizaron los datos correctamente"
        comando = New OleDbCommand("UPDATE ficha set [Observaciones] = @observ where [ID] = " & ID, conexion)
        comando.Parameters.AddWithValue("@observ", If(observ, ""))
        comando.ExecuteNonQuery()
        Return msg

    End Function
    ''' <summary>
    ''' Deletes one ficha by its own ID, like the modficha methods.
    ''' </summary>
    Function eliminarficha(ByVal ID As Integer) As String
        Try
            conexion.Close()
        Catch
        End Try
        conexion.Open()
        Dim reg As String = "Se elimino el registro"

        comando = New OleDbCommand("delete ficha from ficha where [ID] = " & ID, conexion)

        comando.ExecuteNonQuery()

        Return reg
    End Function
#End Region
#Region "Buscar"
    ''' <summary>
    ''' Lowest member ID, used to know where the member ID range starts; an empty table gives
    ''' DBNull, the cast throws, and Throw passes the same exception to the caller with its stack
    ''' intact.
    ''' </summary>
    Function MINID_socios() As Integer
        Dim sqlConsulta As String
        Dim sqlComando As OleDbCommand
        Dim valor As Integer
        Try

            sqlConsulta = "SELECT MIN(ID) As ValorMinimo FROM socios"
            sqlComando = New OleDbCommand(sqlConsulta, conexion)

            valor = sqlComando.ExecuteScalar

            Return valor

        Catch ex As Exception
            Throw

        End Try
    End Function
    ''' <summary>
    ''' Highest member ID, with the same empty-table and error behavior as MINID_socios.
    ''' </summary>
    Function MAxID_socios() As Integer
        Dim sqlConsulta As String
        Dim sqlComando As OleDbCommand
        Dim valor As Integer
        Try

            sqlConsulta = "SELECT Max(ID) As ValorMaximo FROM socios"
            sqlComando = New OleDbCommand(sqlConsulta, conexion)

            valor = sqlComando.ExecuteScalar

            Return valor

        Catch ex As Exception
            Throw

        End Try

    End Function

    ''' <summary>
    ''' Same check as comprobar, but on the connection as it is, without closing and reopening it.
    ''' </summary>
    Function socioregistrado(ByVal ID As Integer) As Boolean
        Dim verificar As Boolean = False
        comando = New OleDbCommand("Select * from socios where [ID] = " & ID, conexion)
        leer = comando.ExecuteReader
        While leer.Read
            verificar = True
        End While
        leer.Close()
        Return verificar
    End Function
    ''' <summary>
    ''' Returns the member's name, or Nothing when no member has this ID, because ExecuteScalar then
    ''' returns no value; errors are passed to the caller.
    ''' </summary>
    Function buscarnombres(ByVal ID As Integer) As String
        Dim sqlConsulta As String
        Dim sqlComando As OleDbCommand
        Dim valor As String
        Try

            sqlConsulta = "select Socio from socios where [ID] = " & ID
            sqlComando = New OleDbCommand(sqlConsulta, conexion)


            valor = sqlComando.ExecuteScalar

            Return valor

        Catch ex As Exception
            Throw

        End Try
    End Function
#End Region

End Module
End Namespace
