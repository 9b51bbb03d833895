' Stores, archives and reads accounting entries, each made of a header row in ASIENTOS and
' numbered line rows in DETASIENTO, on SQL Server. NuevoAsiento proposes the next entry number for
' a company's fiscal period, and GrabarAsiento saves a header and its lines in one transaction,
' moving the number upward if it is already taken. ModificarAsiento and EliminarAsiento first copy
' the stored header and lines into ASIENTOSELI and DETASIENTOELI, then delete them;
' ModificarAsiento also inserts the new version under a fresh CODASIENTO. The read methods filter
' by company and, where a period applies, by the dates that sentFuncion gives for it, returning
' DataSets or an open reader. Amounts in the line tables arrive as text in comma-decimal form and
' are turned into dot-decimal text before they are inserted.
Imports BD.ABD
Imports System.Globalization
Imports Funcion.Funcion
Imports Funcion.Cadenas

''' <summary>
''' Each method opens its own connection, but NuevoAsiento and GrabarAsiento run on the caller's
''' transaction when given one. The connection, reader and SQL text are instance fields,
''' so calls on the same instance overwrite each other's values.
''' </summary>
Public Class Asientos


#Region " Declaraciones "
    Dim sql As String
    Dim cmd As SqlClient.SqlCommand
    Dim dr As SqlClient.SqlDataReader
    Dim da As SqlClient.SqlDataAdapter
    Dim cnn As SqlClient.SqlConnection
    Dim ser As New BD.ABD
    Dim sentFuncion As New Funcion.Funcion()
    Dim sentFuncion2 As New Funcion.Cadenas()
    Dim codA As Long
    Dim ds As DataSet
    Dim myTrans As SqlClient.SqlTransaction
    Dim strFecha As String
    Dim fecha As DateTime
    ''' <summary>
    ''' Set to Now by each saving method just before it is formatted into strFecha.
    ''' </summary>
    Dim b As Date

#End Region

#Region " Nuevo Asiento "

    ''' <summary>
    ''' Next entry number for the company within the fiscal period set in conparametro. The period's
    ''' maximum plus one, for example 41 becomes 42. With no entries yet in the period, the result
    ''' is 1. Given the caller's transaction, it reads on that transaction's connection, so it sees
    ''' the entries the caller saved in it.
    ''' </summary>
    Public Function NuevoAsiento(ByVal codigo_empresa As Long, Optional ByVal transaccion As SqlClient.SqlTransaction = Nothing) As Long
        ' Stays 1 if the read below throws. A company with no conparametro row also gets 1:
        ' @Inicio and @Fin are then NULL, BETWEEN matches nothing, and ISNULL turns the empty MAX
        ' into 0.
        Dim codAsiento As Long = 1
        ser = New BD.ABD()
        cnn = If(transaccion Is Nothing, ser.Abrir, transaccion.Connection)
        sql = " declare @Inicio datetime, @Fin datetime, @Emp numeric(9) " & _
                " set @emp    = " & codigo_empresa & "    set @Inicio = (select pa.inicio from conparametro pa where codempresa = @emp) " & _
                " set @Fin    = (select pa.fin from conparametro pa where codempresa = @emp)   SELECT isnull(MAX(NUMASIENTO),0) AS maximo FROM ASIENTOS WHERE " & _
                "CODEMPRESA = @emp and fechaasiento  between @inicio AND @fin "
        Try
            cmd = New SqlClient.SqlCommand(sql, cnn, transaccion)
            ' CommandTimeout is in seconds, so this value removes any practical limit on how long
            ' the query may run.
            cmd.CommandTimeout = 999999999
            dr = cmd.ExecuteReader()
            Try
                dr.Read()
                ' maximo comes back from SQL as a numeric value. Adding 1 and storing the result
                ' in a Long gives the next number, so 41 becomes 42.
                codAsiento = dr("maximo") + 1
                Return codAsiento
            Catch ex As Exception
                Return codAsiento
            Finally
                dr.Close()
            End Try
        Finally
            ' Closes only a connection this method opened. The caller's connection must stay open
            ' so its transaction can continue.
            If transaccion Is Nothing Then cnn.Close()
        End Try
    End Function

#End Region

#Region " Grabar Asiento Sin Historico "

    ''' <summary>
    ''' Saves the header and all its lines in one transaction. Returns {CODASIENTO, NUMASIENTO} as
    ''' text, which is the number actually used and may be higher than numero_asiento. Both values
    ''' are "0" if anything fails, and then nothing is kept. Given the caller's transaction, the entry
    ''' is saved in it, and the caller commits or rolls it back.
    ''' </summary>
    Public Function GrabarAsiento(ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, _
                                ByVal codigo_centro As Long, ByVal codigo_sucursal As Long, _
                                ByVal numero_asiento As Long, ByVal codigo_empresa As Long, _
                                ByVal fecha_asiento As Date, ByVal cotizacion1 As Decimal, _
                                ByVal cotizacion2 As Decimal, ByVal marca_cierre As Integer, _
                                ByVal generado As Integer, ByVal historico As Integer, _
                                ByVal detalles As DataTable, Optional ByVal transaccion As SqlClient.SqlTransaction = Nothing) As String()

        cnn = New SqlClient.SqlConnection
        cnn = If(transaccion Is Nothing, ser.Abrir, transaccion.Connection)
        ' The command is created before the transaction exists, so its Transaction is set a few
        ' lines below, before any statement runs.
        Dim cmd1 As SqlClient.SqlCommand = cnn.CreateCommand()
        Dim myTran As SqlClient.SqlTransaction
        Dim Resultado(1) As String


        ' strFecha is written as FECGRA in the sortable ISO form, which SQL Server reads the same
        ' whatever the culture.
        b = Now
        strFecha = b.ToString("s")

        ' The two-argument If returns the caller's transaction when there is one. Otherwise it
        ' starts a transaction named "AsientosContables", the same name the rollback below uses.
        myTran = If(transaccion, cnn.BeginTransaction(IsolationLevel.ReadCommitted, "AsientosContables"))
        cmd1.Connection = cnn
        cmd1.Transaction = myTran
        Try

            sql = ""
            ' The batch takes CODASIENTO as the maximum over all companies plus one. It then
            ' raises @NUMASIENTO until no header of this company in the conparametro period has
            ' that number. For example, a request for 42 when 42 and 43 exist stores 44. The
            ' insert quotes numeric values and relies on SQL Server's implicit conversion.
            ' fecha_asiento is written in the default text form Date produces under the current
            ' culture. The final SELECT returns both numbers.
            sql = " DECLARE  @CODIGO NUMERIC(25), @CONDICION INT, @EXISTE NUMERIC(18), @NUMASIENTO NUMERIC(25), @NUMEROASIENTO NUMERIC(25),  " & _
                    "@Inicio char(30), @Fin char(20), @Emp numeric(9), @Nuevo as numeric(9)  " & _
                    " SET @CONDICION = 10 " & _
                    " SET @NUMASIENTO = " & numero_asiento & _
                    "  SET @emp    = " & codigo_empresa & _
                    vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "  " & _
                    " SET @Inicio = (select pa.inicio from conparametro pa where codempresa = @emp)   " & _
                    " SET @Fin    = (select pa.fin from conparametro pa where codempresa = @emp) " & _
                    " " & vbTab & "  " & _
                    " SET @CODIGO = (SELECT ISNULL(MAX(CODASIENTO), 0) + 1 FROM ASIENTOS)" & _
                    " WHILE @CONDICION = 10 " & _
                    vbTab & "BEGIN " & vbTab & vbTab & "SELECT @EXISTE=ISNULL(MAX(CODASIENTO),0) FROM ASIENTOS " & _
                    "       WHERE NUMASIENTO = @NUMASIENTO AND CODEMPRESA = " & codigo_empresa & _
                    " AND FECHAASIENTO BETWEEN @INICIO AND @FIN " & vbTab & vbTab & "IF @EXISTE = 0 " & vbTab & vbTab & vbTab & "BEGIN " & _
                    vbTab & vbTab & vbTab & vbTab & "SET @NUMEROASIENTO = @NUMASIENTO " & vbTab & vbTab & vbTab & vbTab & "SET @CONDICION=20 " & _
                    vbTab & vbTab & vbTab & "END " & vbTab & vbTab & "ELSE " & vbTab & vbTab & vbTab & "BEGIN " & _
                    vbTab & vbTab & vbTab & vbTab & "SET @NUMASIENTO = @NUMASIENTO + 1 " & vbTab & vbTab & vbTab & "END " & _
                    vbTab & vbTab & "END  INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, " & _
                    " NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & _
                    " VALUES (@CODIGO, '" & codigo_moneda & "', '" & codigo_usuario & "', '" & codigo_centro & "', '" & _
                    codigo_sucursal & "', " & " @NUMEROASIENTO, '" & codigo_empresa & "', '" & _
                    fecha_asiento & "', '" & Reemplazar(cotizacion1, ",", ".") & _
                    "', '" & Reemplazar(cotizacion2, ",", ".") & "', '" & marca_cierre & "', '" & generado & "','" & historico & "','" & strFecha & "', '0' ) " & _
                    " SELECT @CODIGO AS CODIGO, @NUMEROASIENTO AS NUMEROASIENTO "
            cmd1.CommandText = sql
            dr = cmd1.ExecuteReader()
            ' The batch ends with a SELECT, so one row is expected. The reader is closed here
            ' because the same connection cannot run the detail inserts while a reader is open on
            ' it.
            If dr.HasRows = True Then
                dr.Read()
                ' Resultado(0) is the CODASIENTO that every detail line below points to.
                ' Resultado(1) is the number actually stored.
                Resultado(0) = dr("CODIGO")
                Resultado(1) = dr("NUMEROASIENTO")
                dr.Close()
            End If


            'detalles del asiento
            Dim i As Integer
            ' detalles must have the columns Debe, Haber, CodCuenta and Comentario. Debe and Haber
            ' are read as strings.
            Dim f As Integer = detalles.Rows.Count

            ' CODDETASIENTO is the 1-based row position, so an entry's lines are numbered 1 to n
            ' in table order.
            For i = 1 To f
                sql = ""
                Dim m As String = detalles.Rows(i - 1).Item("Debe")
                ' Thousand separators must be removed before the comma becomes a dot, or the new
                ' decimal dot would be removed too. For example, "1.234,50" becomes "1234,50" and
                ' then "1234.50".
                m = m.Replace(".", "")
                m = m.Replace(",", ".")
                Dim v As String = detalles.Rows(i - 1).Item("Haber")
                v = v.Replace(".", "")
                v = v.Replace(",", ".")

                sql = "INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO)" & _
                      "  VALUES (" & i & ", " & Resultado(0) & ", @cuenta, " & _
                      "@debe, @haber, @comentario, 0)"
                cmd1.CommandText = sql
                ' The same command is reused for every row. Without clearing, AddWithValue would
                ' add a second @cuenta and the next insert would fail.
                cmd1.Parameters.Clear()
                cmd1.Parameters.AddWithValue("@cuenta", detalles.Rows(i - 1).Item("CodCuenta"))
                cmd1.Parameters.AddWithValue("@debe", m)
                cmd1.Parameters.AddWithValue("@haber", v)
                ' Concatenating with "" turns a DBNull comment into an empty string.
                cmd1.Parameters.AddWithValue("@comentario", detalles.Rows(i - 1).Item("Comentario") & "")
                cmd1.ExecuteNonQuery()
            Next

            ' With a caller's transaction nothing is committed here, and the lines stay pending in
            ' that transaction.
            If transaccion Is Nothing Then myTran.Commit()
            Return Resultado
        Catch ex As Exception
            Try
                ' Only a transaction this method began is rolled back here, by its name.
                If transaccion Is Nothing Then myTran.Rollback("AsientosContables")
            Catch exc As SqlClient.SqlException
                ' Whether or not the rollback throws, the method ends by returning {"0","0"}.
                ' Assigning 0 to a String element stores "0".
                If myTran.Connection IsNot Nothing Then
                    Resultado(0) = 0
                    Resultado(1) = 0
                    Return Resultado
                End If
            End Try
            Resultado(0) = 0
            Resultado(1) = 0
            Return Resultado
        Finally
            ' As in NuevoAsiento, the caller's connection is left open for its transaction.
            If transaccion Is Nothing Then cnn.Close()
        End Try


    End Function

#End Region

#Region " Modificar Asiento Sin Historico "

    ''' <summary>
    ''' Replaces an entry in one transaction. It copies the stored header and lines to ASIENTOSELI
    ''' and DETASIENTOELI, deletes them, and inserts the given values and detallesAsiento under a
    ''' new CODASIENTO. It returns the archive number codigo_modifica_asiento, not the new
    ''' CODASIENTO, and 0 on failure.
    ''' </summary>
    Public Function ModificarAsiento(ByVal codigo_asiento As Long, ByVal codigo_moneda As Long, ByVal codigo_usuario As Long, _
                                     ByVal codigo_centro As Long, ByVal codigo_sucursal As Long, _
                                    ByVal numero_asiento As Long, ByVal codigo_empresa As Long, _
                                    ByVal fecha_asiento As Date, ByVal cotizacion1 As Decimal, _
                                    ByVal cotizacion2 As Decimal, ByVal marca_cierre As Integer, _
                                    ByVal generado As Integer, ByVal historico As Integer, _
                                    ByVal eliminado As Integer, _
                                    ByVal detallesAsiento As DataTable) As Long
        cnn = New SqlClient.SqlConnection
        Dim nuevo_codigo_asiento As Long
        Dim abd As New BD.ABD
        ' Uses its own BD.ABD instance instead of the ser field. The transaction is always its
        ' own, because this method takes no caller transaction.
        cnn = abd.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand()
        Dim cmd1 As SqlClient.SqlCommand = cnn.CreateCommand()

        b = Now
        strFecha = b.ToString("s")

        codA = sentFuncion.Maximo("CODASIENTO", "ASIENTOS") + 1
        Dim codigo_modifica_asiento As Long
        Dim myTran As SqlClient.SqlTransaction
        myTran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "AsientosContablesModificar")
        cmd.Connection = cnn
        cmd1.Connection = cnn
        ' Only cmd is enlisted, and every statement below runs through cmd.
        cmd.Transaction = myTran

        Try
            ' The archive number is the value from sentFuncion.Maximo plus one, taken before
            ' anything is copied. The same number is used for the archived header and all of its
            ' archived lines.
            codigo_modifica_asiento = sentFuncion.Maximo("CODASIENTOELI", "AsientosEli") + 1

            'insertar en el temp
            sql = ""
            sql = "select * from asientos where codasiento = " & _
                    codigo_asiento & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader()
            ' The result of Read is not checked. If no header has that code, the field reads
            ' throw, and the Catch rolls back and returns 0.
            dr.Read()
            Dim codAsiento As Long = dr("CODASIENTO")
            Dim codMoneda As Long = dr("CODMONEDA")
            Dim codUsuario As Long = dr("CODUSUARIO")
            Dim codCentro As Long = dr("CODCENTRO")
            Dim codSucursal As Long = dr("CODSUCURSAL")
            Dim numAsiento As Long = dr("NUMASIENTO")
            Dim codEmpresa As Long = dr("CODEMPRESA")
            Dim fechaAsiento As Date = dr("FECHAASIENTO")
            ' The cotizaciones come back as text in the current culture. Changing the comma to a
            ' dot lets them go unquoted into the insert, so "1,25" becomes 1.25.
            Dim cot1 As String = dr("COTIZACION1")
            Dim cot2 As String = dr("COTIZACION2")
            Dim marCierre As Integer = dr("MARCACIERRE")
            Dim gener As Integer = dr("GENERADO")
            Dim histor As Integer = dr("HISTORICO")
            Dim fecgra As Date = dr("FECGRA")
            Dim el As Integer = dr("ELIMINADO")

            cot1 = cot1.Replace(",", ".")
            cot2 = cot2.Replace(",", ".")

            'inserta en la tabla temporal de asientos
            sql = ""
            ' The archived header keeps the original values. It adds FECELIMINADO set to the
            ' current time, USUELIMINADO set to the calling user, and ELIMINADO set to the
            ' eliminado argument.
            sql = "INSERT INTO ASIENTOSELI(CODASIENTOELI, CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, " & _
                    "NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, FECELIMINADO, " & _
                    "USUELIMINADO, ELIMINADO) " & _
                    " VALUES (" & codigo_modifica_asiento & ", " & codAsiento & ", " & _
                    codMoneda & ", " & codUsuario & ", " & codCentro & ", " & _
                    codSucursal & ", " & numAsiento & ", " & codEmpresa & ", '" & _
                    fechaAsiento & "'," & cot1 & ", " & cot2 & ", " & _
                    marCierre & ", " & gener & "," & histor & ", '" & fecgra & "', '" & strFecha & "'," & _
                    codigo_usuario & ", " & eliminado & " )"
            ' The reader is closed before the insert runs, because the connection allows only one
            ' active reader or command at a time.
            dr.Close()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'detalles del asiento
            sql = ""
            sql = "select * from detasiento where codasiento = " & _
                    codigo_asiento & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader()

            ' creamos un datatable y los datacolumn, formamos la estructura
            Dim dt As New DataTable("detalles")
            Dim dc0 As New DataColumn("Lin", GetType(Long))
            Dim dc1 As New DataColumn("CodCuenta", GetType(Long))
            Dim dc2 As New DataColumn("Descripcion", GetType(String))
            Dim dc3 As New DataColumn("Debe", GetType(String))
            Dim dc4 As New DataColumn("Haber", GetType(String))
            Dim dc5 As New DataColumn("Comentario", GetType(String))

            ' agregamos los datacolumn al datatable
            dt.Columns.Add(dc0)
            dt.Columns.Add(dc2)
            dt.Columns.Add(dc3)
            dt.Columns.Add(dc4)
            dt.Columns.Add(dc5)
            dt.Columns.Add(dc1)

            Dim ii As Integer
            While dr.Read()

                ' Lin is the 1-based position of the row just added, and ii - 1 then addresses
                ' that same row.
                ii = dt.Rows.Count + 1
                Dim drw As DataRow = dt.NewRow()
                drw("Lin") = ii
                dt.Rows.Add(drw)

                dt.Rows(ii - 1).Item("CodCuenta") = dr("CODPLANCUENTA")
                ' The amounts are stored as strings in the current culture's format, so the loop
                ' below can normalize them as text.
                dt.Rows(ii - 1).Item("Debe") = dr("ImporteD")
                dt.Rows(ii - 1).Item("Haber") = dr("ImporteH")
                dt.Rows(ii - 1).Item("Comentario") = dr("COMENTARIO")
            End While
            dr.Close()

            Dim j As Integer
            Dim x As Integer = dt.Rows.Count

            For j = 1 To x
                sql = ""
                Dim m As String = dt.Rows(j - 1).Item("Debe")
                Dim v As String = dt.Rows(j - 1).Item("Haber")
                ' Same normalization as in GrabarAsiento: dots are removed first, then the comma
                ' becomes the decimal dot.
                m = m.Replace(".", "")
                v = v.Replace(".", "")
                m = m.Replace(",", ".")
                v = v.Replace(",", ".")

                ' CODDETASIENTOELI restarts at 1 for each archived entry. Together with
                ' CODASIENTOELI, it identifies an archived line.
                sql = "INSERT INTO DETASIENTOELI(CODDETASIENTOELI, CODASIENTOELI, " & _
                        " CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO) " & _
                        " VALUES (" & j & ", " & codigo_modifica_asiento & ", " & _
                        codigo_asiento & ", @cuenta, " & _
                        "@debe, @haber, @comentario)"
                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuenta", dt.Rows(j - 1).Item("CodCuenta"))
                cmd.Parameters.AddWithValue("@debe", m)
                cmd.Parameters.AddWithValue("@haber", v)
                cmd.Parameters.AddWithValue("@comentario", dt.Rows(j - 1).Item("Comentario") & "")
                cmd.ExecuteNonQuery()
            Next

            ' borramos los datos de DETASIENTO y ASIENTOS
            sql = ""
            ' The lines are deleted before their header, and both deletes happen only after the
            ' copies succeed, all inside the same transaction.
            sql = "DELETE FROM detasiento WHERE codasiento = " & codigo_asiento & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = ""
            sql = "DELETE FROM ASIENTOS WHERE codasiento = " & codigo_asiento & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' grabamos de nuevo los asientos con los nuevos valores
            sql = ""
            ' The new CODASIENTO is computed after the delete. If the replaced entry held the
            ' highest code, that code comes back: with codes 1 to 50, modifying 50 deletes it, the
            ' maximum becomes 49, and the new code is 50. NUMASIENTO is stored as given, without
            ' the collision loop GrabarAsiento uses.
            sql = " DECLARE @CODIGO NUMERIC(25)  SET @CODIGO = (SELECT ISNULL(MAX(CODASIENTO), 0) + 1 FROM ASIENTOS) " & _
                " INSERT INTO ASIENTOS(CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, " & _
                " NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, ELIMINADO) " & _
                " VALUES (@CODIGO, '" & codigo_moneda & "', '" & codigo_usuario & "', '" & codigo_centro & "', " & _
                " '" & codigo_sucursal & "', '" & numero_asiento & "', '" & codigo_empresa & "', '" & fecha_asiento & "', " & _
                " '" & Reemplazar(cotizacion1, ",", ".") & "', '" & Reemplazar(cotizacion2, ",", ".") & "', '" & marca_cierre & "', '" & generado & "','" & historico & "','" & strFecha & "', '0' )" & _
                " SELECT @CODIGO AS CODIGO "
            cmd.CommandText = sql
            dr = cmd.ExecuteReader()
            If dr.HasRows = True Then
                dr.Read()
                ' This code links the new detail lines inserted below to the new header.
                nuevo_codigo_asiento = dr("CODIGO")
                dr.Close()
            End If

            'detalles del asiento
            Dim p As Integer
            Dim d As Integer = detallesAsiento.Rows.Count

            ' The new lines are numbered 1 to n in the order of detallesAsiento, after the same
            ' amount normalization.
            For p = 1 To d
                sql = ""
                Dim m As String = detallesAsiento.Rows(p - 1).Item("Debe")
                m = m.Replace(".", "")
                m = m.Replace(",", ".")
                Dim v As String = detallesAsiento.Rows(p - 1).Item("Haber")
                v = v.Replace(".", "")
                v = v.Replace(",", ".")
                sql = "INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO)" & _
                      "  VALUES (" & p & ", " & nuevo_codigo_asiento & ", @cuenta, " & _
                      "@debe , @haber , @comentario, 0)"


                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuenta", detallesAsiento.Rows(p - 1).Item("CodCuenta"))
                cmd.Parameters.AddWithValue("@debe", m)
                cmd.Parameters.AddWithValue("@haber", v)
                cmd.Parameters.AddWithValue("@comentario", detallesAsiento.Rows(p - 1).Item("Comentario") & "")
                cmd.ExecuteNonQuery()
            Next
            ' Everything becomes visible at once here: the archive, the deletes and the new
            ' version.
            myTran.Commit()
            Return codigo_modifica_asiento
        Catch ex As Exception
            Try
                ' Both inner paths end by returning 0. An exception other than SqlException raised
                ' while closing or rolling back leaves the method instead.
                dr.Close()
                myTran.Rollback("AsientosContablesModificar")
            Catch exc As SqlClient.SqlException
                If myTran.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try
            Return 0
        Finally
            ' The connection is closed on every path, including after a commit or rollback.
            cnn.Close()
        End Try
    End Function
#End Region

#Region " Eliminar Asiento Sin Historico "

    ''' <summary>
    ''' Archives an entry and its lines into ASIENTOSELI and DETASIENTOELI, then deletes the
    ''' originals in one transaction. It returns the archive number, or 0 when anything fails.
    ''' codigo_empresa is not used in the statements.
    ''' </summary>
    Public Function EliminarAsiento(ByVal codigo_asiento As Long, _
                                    ByVal codigo_usuario As Long, _
                                    ByVal codigo_empresa As Long, _
                                    ByVal eliminado As Integer) As Long
        cnn = New SqlClient.SqlConnection
        ' Uses the shared ser field, unlike ModificarAsiento, which builds its own BD.ABD.
        cnn = ser.Abrir
        Dim cmd As SqlClient.SqlCommand = cnn.CreateCommand()
        Dim cmd1 As SqlClient.SqlCommand = cnn.CreateCommand()
        Dim myTran As SqlClient.SqlTransaction
        Dim codigo_elimi_asiento As Long

        b = Now
        strFecha = b.ToString("s")

        myTran = cnn.BeginTransaction(IsolationLevel.ReadCommitted, "AsientosContablesEliminar")
        cmd.Connection = cnn
        cmd1.Connection = cnn
        cmd.Transaction = myTran

        Try

            ' The archive number is computed the same way as in ModificarAsiento.
            codigo_elimi_asiento = sentFuncion.Maximo("CODASIENTOELI", "AsientosEli") + 1

            'insertar en el temp
            sql = ""
            sql = "select * from asientos where codasiento = " & _
                    codigo_asiento & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader()
            ' As in ModificarAsiento, a missing header makes the field reads throw, which leads to
            ' a rollback and a return of 0.
            dr.Read()
            Dim codAsiento As Long = dr("CODASIENTO")
            Dim codMoneda As Long = dr("CODMONEDA")
            Dim codUsuario As Long = dr("CODUSUARIO")
            Dim codCentro As Long = dr("CODCENTRO")
            Dim codSucursal As Long = dr("CODSUCURSAL")
            Dim numAsiento As Long = dr("NUMASIENTO")
            Dim codEmpresa As Long = dr("CODEMPRESA")
            Dim fecAsiento As Date = dr("FECHAASIENTO")
            Dim cot1 As String = dr("COTIZACION1")
            Dim cot2 As String = dr("COTIZACION2")
            Dim marCierre As Integer = dr("MARCACIERRE")
            Dim gener As Integer = dr("GENERADO")
            Dim histor As Integer = dr("HISTORICO")
            Dim fecgra As Date = dr("FECGRA")
            Dim el As Integer = dr("ELIMINADO")

            ' The comma becomes a dot so the cotizaciones can go unquoted into the insert below.
            cot1 = cot1.Replace(",", ".")
            cot2 = cot2.Replace(",", ".")

            'inserta en la tabla temporal de asientos
            sql = ""
            sql = "INSERT INTO ASIENTOSELI(CODASIENTOELI, CODASIENTO, CODMONEDA, CODUSUARIO, CODCENTRO, CODSUCURSAL, " & _
                    "NUMASIENTO, CODEMPRESA, FECHAASIENTO, COTIZACION1, COTIZACION2, MARCACIERRE, GENERADO, HISTORICO, FECGRA, FECELIMINADO, " & _
                    "USUELIMINADO, ELIMINADO) " & _
                    " VALUES (" & codigo_elimi_asiento & ", " & codAsiento & ", " & _
                    codMoneda & ", " & codUsuario & ", " & codCentro & ", " & _
                    codSucursal & ", " & numAsiento & ", " & codEmpresa & ", '" & _
                    fecAsiento & "'," & cot1 & ", " & cot2 & ", " & _
                    marCierre & ", " & gener & "," & histor & ", '" & fecgra & "', '" & strFecha & "'," & _
                    codigo_usuario & ", " & eliminado & " )"

            ' The reader must be closed before the insert can run on this connection.
            dr.Close()
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            'detalles del asiento
            sql = ""
            sql = "select * from detasiento where codasiento = " & _
                    codigo_asiento & ""
            cmd.CommandText = sql
            dr = cmd.ExecuteReader()

            ' creamos un datatable y los datacolumn, formamos la estructura
            Dim dt As New DataTable("detalles")
            Dim dc0 As New DataColumn("Lin", GetType(Long))
            Dim dc1 As New DataColumn("CodCuenta", GetType(Long))
            Dim dc2 As New DataColumn("Descripcion", GetType(String))
            Dim dc3 As New DataColumn("Debe", GetType(String))
            Dim dc5 As New DataColumn("Haber", GetType(String))
            Dim dc4 As New DataColumn("Comentario", GetType(String))

            ' agregamos los datacolumn al datatable
            dt.Columns.Add(dc0)
            dt.Columns.Add(dc2)
            dt.Columns.Add(dc3)
            dt.Columns.Add(dc5)
            dt.Columns.Add(dc4)
            dt.Columns.Add(dc1)

            Dim ins As Integer

            ' Copies each stored line into the in-memory table, with Lin as its 1-based position.
            While dr.Read()
                ins = dt.Rows.Count + 1
                Dim drw As DataRow = dt.NewRow()
                drw("Lin") = ins
                dt.Rows.Add(drw)
                dt.Rows(ins - 1).Item("CodCuenta") = dr("CODPLANCUENTA")
                dt.Rows(ins - 1).Item("Debe") = dr("ImporteD")
                dt.Rows(ins - 1).Item("Haber") = dr("ImporteH")
                dt.Rows(ins - 1).Item("Comentario") = dr("COMENTARIO")
            End While
            dr.Close()

            Dim i As Integer
            Dim f As Integer = dt.Rows.Count

            For i = 1 To f
                sql = ""
                Dim m As String = dt.Rows(i - 1).Item("Debe")
                Dim v As String = dt.Rows(i - 1).Item("Haber")
                ' Unlike ModificarAsiento, dots are kept and only the comma changes, so "1234,50"
                ' becomes "1234.50".
                m = m.Replace(",", ".")
                v = v.Replace(",", ".")

                ' Archived lines are numbered from 1 and point to both the archive number and the
                ' original CODASIENTO.
                sql = "INSERT INTO DETASIENTOELI(CODDETASIENTOELI, CODASIENTOELI, " & _
                        " CODASIENTO, CODPLANCUENTA, IMPORTED, IMPORTEH, COMENTARIO) " & _
                        " VALUES (" & i & ", " & codigo_elimi_asiento & ", " & _
                        codigo_asiento & ", @cuenta, " & _
                        "@debe, @haber, @comentario)"

                cmd.CommandText = sql
                cmd.Parameters.Clear()
                cmd.Parameters.AddWithValue("@cuenta", dt.Rows(i - 1).Item("CodCuenta"))
                cmd.Parameters.AddWithValue("@debe", m)
                cmd.Parameters.AddWithValue("@haber", v)
                cmd.Parameters.AddWithValue("@comentario", dt.Rows(i - 1).Item("Comentario") & "")
                cmd.ExecuteNonQuery()
            Next

            ' borramos los datos de DETASIENTO y ASIENTOS
            sql = ""
            ' The lines are deleted before their header, inside the transaction, so a failure
            ' keeps both the archive and the originals unchanged.
            sql = "DELETE FROM detasiento WHERE codasiento = " & codigo_asiento & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            sql = ""
            sql = "DELETE FROM ASIENTOS WHERE codasiento = " & codigo_asiento & ""
            cmd.CommandText = sql
            cmd.ExecuteNonQuery()

            ' Nothing becomes visible until this commit: the archive copy and the removal take
            ' effect together.
            myTran.Commit()
            Return codigo_elimi_asiento

        Catch ex As Exception
            Try
                ' dr is checked for Nothing here because the failure may come before any reader
                ' was opened in this instance.
                If dr IsNot Nothing Then dr.Close()
                myTran.Rollback("AsientosContablesEliminar")
            Catch exc As SqlClient.SqlException
                If myTran.Connection IsNot Nothing Then
                    Return 0
                End If
            End Try

            Return 0
        Finally
            cnn.Close()
        End Try

    End Function
#End Region

#Region " Grabar Detalle de Asiento "

    ''' <summary>
    ''' Inserts the lines of an existing header outside any transaction, so each row is committed on
    ''' its own. Debe and Haber are passed exactly as the table holds them, without the comma-to-dot
    ''' conversion. With no As clause, the function returns Nothing as Object.
    ''' </summary>
    Public Function GrabarDetalleAsiento(ByVal Codigo_Asiento As Long, ByVal detalles As DataTable)
        ' conexion e inserciones sql para grabar el detalle de los asientos
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        Try
        Dim t As Integer
        Dim h As Integer = detalles.Rows.Count
        ' The lines are numbered 1 to n in table order, matching how GrabarAsiento numbers them.
        For t = 1 To h
            sql = ""
            sql = "INSERT INTO DETASIENTO(CODDETASIENTO, CODASIENTO, CODPLANCUENTA, " & _
                    "IMPORTED, IMPORTEH, COMENTARIO, ELIMINADO) " & _
                    " VALUES (" & t & ", " & _
                   Codigo_Asiento & ", @cuenta, " & _
                   "@debe, " & _
                   "@haber, @comentario, 0)"
            ' A new command is built for each row, so no parameters carry over and no Clear is
            ' needed.
            cmd = New SqlClient.SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@cuenta", detalles.Rows(t - 1).Item("CodCuenta"))
            cmd.Parameters.AddWithValue("@debe", detalles.Rows(t - 1).Item("Debe"))
            cmd.Parameters.AddWithValue("@haber", detalles.Rows(t - 1).Item("Haber"))
            cmd.Parameters.AddWithValue("@comentario", detalles.Rows(t - 1).Item("Comentario") & "")
            cmd.ExecuteNonQuery()
        Next
        Finally
            ' The connection is closed even if an insert fails. The rows inserted before the
            ' failure remain.
            cnn.Close()
        End Try

    End Function
#End Region

#Region " Buscar Saldos de una Cuenta para el caso del mayor general "

    ''' <summary>
    ''' Totals the debits and credits of one account in the company's current period. Each line is
    ''' weighted by its header's cotizacion1. Headers with marcacierre of 2 or more, and deleted
    ''' headers, are left out. The DataSet has one row, or none when nothing matches.
    ''' </summary>
    Public Function SaldoCuenta(ByVal cod_cuenta As Long, ByVal codigo_empresa As Long) As DataSet
        Dim fec_inicio As String = sentFuncion.Periodo_Fecha_Inicio(codigo_empresa)
        Dim fec_fin As String = sentFuncion.Periodo_Fecha_Fin(codigo_empresa)
        ' The start and end dates become quoted SQL literals covering whole days. 23:59:59.997 is
        ' the last time SQL Server datetime can hold before midnight, because .999 would round up
        ' to the next day.
        fec_inicio = "" & "'" & fec_inicio & " 00:00:00.000'" & ""
        fec_fin = "" & "'" & fec_fin & " 23:59:59.997'" & ""
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        'buscamos los debitos y creditos de una cuenta 
        da = New SqlClient.SqlDataAdapter
        sql = ""
        ' Both tables are joined in the WHERE clause. The grouping yields a single row because
        ' only one account is selected.
        sql = "select d.codplancuenta, sum(d.importeD*a.cotizacion1) as Debe, " & _
                     "sum(d.importeH*a.cotizacion1) as Haber " & _
                     " from detasiento d, asientos a " & _
                     " where d.codplancuenta = " & cod_cuenta & " and (a.fechaasiento between  " & fec_inicio & " AND " & fec_fin & ") AND " & _
                     " d.codasiento = a.codasiento AND a.marcacierre < 2 and a.eliminado = 0 and a.codempresa = " & codigo_empresa & " " & _
                     " group by d.codplancuenta order by d.codplancuenta "
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        ' Fill leaves an already open connection open, so it is closed explicitly here.
        cnn.Close()
        Return ds
    End Function
#End Region

#Region " Recorrer Asientos por codigo "
    ''' <summary>
    ''' Returns the codasiento of the company's non-deleted entries in the current period, ordered
    ''' by entry number. It uses the same whole-day bounds as SaldoCuenta.
    ''' </summary>
    Public Function DsRecorrerCodigo(ByVal codigo_empresa As Long) As DataSet
        Dim fec_inicio As String = sentFuncion.Periodo_Fecha_Inicio(codigo_empresa)
        Dim fec_fin As String = sentFuncion.Periodo_Fecha_Fin(codigo_empresa)
        fec_inicio = "" & "'" & fec_inicio & " 00:00:00.000'" & ""
        fec_fin = "" & "'" & fec_fin & " 23:59:59.997'" & ""
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "select codasiento from asientos where codempresa = " & _
              codigo_empresa & " AND (fechaasiento between  " & fec_inicio & " AND " & fec_fin & ") and eliminado = 0 ORDER BY NUMASIENTO"
        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function
#End Region

#Region " Recorrer Asientos por Descripcion "
    ''' <summary>
    ''' Returns one entry's header together with its currency and cost-center descriptions. Because
    ''' the joins are inner joins, an entry that is deleted, belongs to another company, or lacks a
    ''' matching moneda or centrocosto row gives an empty table.
    ''' </summary>
    Public Function DsRecorrerDescripcion(ByVal codigo_de_busqueda As Long, _
                                    ByVal codigo_empresa As Long) As DataSet
        cnn = New SqlClient.SqlConnection
        cnn = ser.Abrir
        da = New SqlClient.SqlDataAdapter
        sql = ""
        sql = "select a.codasiento, a.codmoneda, rtrim(m.desmoneda) as desmoneda, " & _
               " a.codusuario, a.codcentro, rtrim(c.numcentro) as numcentro, rtrim(c.descentro) as descentro, " & _
               "a.codsucursal, a.numasiento, a.codempresa, a.fechaasiento, a.cotizacion1, a.cotizacion2, a.marcacierre, " & _
               "a.generado, a.historico, a.fecgra, a.eliminado   from asientos a, moneda m, centrocosto c " & _
               " where a.codempresa = " & codigo_empresa & " and a.eliminado = 0 and a.codasiento = " & codigo_de_busqueda & " " & _
                " AND a.codmoneda = m.codmoneda AND a.codcentro = c.codcentro"

        da = New SqlClient.SqlDataAdapter(sql, cnn)
        ds = New DataSet
        da.Fill(ds)
        cnn.Close()
        Return ds
    End Function
#End Region

#Region " Recorrer Detalle de Asiento "
    ''' <summary>
    ''' Returns an open reader over the entry's non-deleted lines, ordered by line number and
    ''' including account number and description. CloseConnection means that closing the reader also
    ''' closes the connection, so the caller must close it.
    ''' </summary>
    Public Function drDetalleAsiento(ByVal codigo_asiento As Long) As SqlClient.SqlDataReader
        ser = New BD.ABD
        cnn = ser.Abrir
        sql = ""
        sql = "select d.coddetasiento, d.codasiento, d.codplancuenta, rtrim(p.numplancuenta) as numplancuenta, " & _
            "rtrim(p.desplancuenta) as desplancuenta, d.importeD, d.importeh, rtrim(d.comentario) as comentario, " & _
            "d.eliminado   from detasiento d, plancuentas p " & _
            " where codasiento = " & codigo_asiento & " and " & _
            "d.codplancuenta = p.codplancuenta and " & _
            "eliminado = 0 order by coddetasiento asc"

        Try
            cmd = New SqlClient.SqlCommand(sql, cnn)
            dr = cmd.ExecuteReader(CommandBehavior.CloseConnection)
            Return dr
        Finally
        End Try

    End Function
#End Region

End Class
