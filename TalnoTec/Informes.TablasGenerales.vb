' Builds the data sets behind the printed listings for the Adecuacion report models and for the
' PAIS, CENTROCOSTO, COLOR, Talle, Responsable, DEPARTAMENTO and CIUDAD tables. Each function
' loads a report layout from the XML file named by Direccion and queries SQL Server through the
' class-level fields cnn, cmd, dar and sql. It copies each result row into the generic Campo and
' Numero columns of the Detalle table, then adds one Cabecera row with the company description and
' the detail row count. Because these connection, command and reader fields are shared by the
' whole partial class, two of these functions running at once on one instance would overwrite each
' other's state. Readers and connections are closed in Finally blocks, so a failing query still
' releases them before the exception reaches the caller.
Option Explicit On
Imports System.Data.SqlClient
Partial Public Class Informes

    ''' <summary>
    ''' Lists each Adecuacion report model of the company in Detalle, with its description in Campo1
    ''' and its highest column number in Campo2, and counts the models in the Cabecera row. The XML
    ''' file at Direccion must define Detalle and Cabecera with these columns; if a table is
    ''' missing, Tables returns Nothing and NewRow throws.
    ''' </summary>
    Function InfModeloInformes(ByVal Direccion As String, _
                        ByVal EmpCodigo As Long, _
                        ByVal EmpDescripcion As String, _
                        ByVal SucCodigo As Long, _
                        ByVal SucDescripcion As String, _
                        ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        ' ReadXml loads the layout, and any rows the file already holds, before new rows are
        ' appended; Numero1 later counts only the rows added by this function.
        M_Dataset.ReadXml(Direccion)
        ' cnn is a class-level field shared by every function here. Opening it at this point and
        ' closing it in the Finally blocks keeps each call's use of it inside this function.
        cnn = ser.Abrir
        sql = ""
        ' Grouping by code and description with MAX(COLADECUACION) yields one row per model.
        ' Example: a model stored with column values 1, 2 and 3 appears once, with Campo2 = 3.
        sql = "SELECT CodAdecuacion,RTRIM(DesAdecuacion) AS DesAdecuacion, " _
            & "MAX(COLADECUACION) AS COLADECUACION " _
            & "FROM Adecuacion WHERE CodEmpresa = " & EmpCodigo _
            & " GROUP BY CodAdecuacion, DESAdecuacion"
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                ' x counts detail rows and becomes the Cabecera Numero1 total; when no row matches
                ' it stays 0, and the Cabecera row is still added.
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("DesAdecuacion")
                    drow("Campo2") = dar("ColAdecuacion")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                ' The Cabecera row is added only after every detail row has been read. If reading
                ' fails, the error is passed on to the caller.
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                ' Val returns 0 for empty or non-numeric text, so a missing or unreadable title
                ' size falls back to 14. Example: "" or "abc" give 14 and "12" gives 12. Assigning
                ' 14 to the String parameter stores "14", which Val then reads back as 14.
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                ' Numero15 carries the title size and Numero1 the detail row count to the layout.
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                ' The reader is closed before the connection because an open reader keeps the
                ' connection busy; these steps run even when Read or a row assignment throws.
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ' The outer Finally also covers a failure in ExecuteReader, which runs before the
            ' inner Try, so cnn still reaches ser.Cerrar in that case.
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Builds a detailed listing of the single Adecuacion model chosen by
    ''' Codigo_Del_Informe_A_Mostrar. For each DetAdecuacion line in the model's column it adds one
    ''' Detalle row per Det2Adecuacion account, or one placeholder row when the line has no
    ''' accounts.
    ''' </summary>
    Function InfCalculoAuxiliar(ByVal Direccion As String, _
                    ByVal EmpCodigo As Long, _
                    ByVal EmpDescripcion As String, _
                    ByVal SucCodigo As Long, _
                    ByVal SucDescripcion As String, _
                    ByVal Tamano_Titulo As String, _
                    ByVal Codigo_Del_Informe_A_Mostrar As Integer) As System.Data.DataSet

        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        ' Three separate connections are opened because three readers stay open at once, nested
        ' inside each other, and a SqlConnection without multiple active result sets allows only
        ' one open reader.
        cnn = ser.Abrir
        cnn2 = ser2.Abrir
        cnn3 = ser3.Abrir
        Dim Nombre_Del_Informe As String = ""
        Dim CodigoAdecuacion As Long
        Dim Total_Lineas As Long
        Dim Columnas As Long
        Dim sql As String
        Dim sql2 As String = ""
        Dim Linea As String
        Dim ColAdecuacion As String
        Dim Descripcion_Det As String
        Dim Simbolo As String
        Dim Sql3 As String = ""
        Dim Cuenta As String
        Dim Descripcion_Det2 As String
        Dim Accion_Det2 As String
        Dim Simbolo_Det2 As String
        Dim drow As DataRow
        Dim x As Long

        sql = ""
        sql = "SELECT codadecuacion, rtrim(desAdecuacion) AS Descripcion, colAdecuacion AS Columnas " _
            & "FROM adecuacion WHERE codadecuacion = " & Codigo_Del_Informe_A_Mostrar & ""
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                x = 0
                ' When no model matches, the dataset is returned as loaded from the XML, with no
                ' Cabecera row; the Finally blocks still run and close all three connections.
                If dar.HasRows = False Then : Return M_Dataset : End If
                While dar.Read
                    Nombre_Del_Informe = dar("Descripcion")
                    CodigoAdecuacion = dar("codadecuacion")
                    ' Columnas holds the model's colAdecuacion and restricts the detail query
                    ' below to the lines of that one column.
                    Columnas = dar("Columnas")
                    sql2 = ""
                    sql2 = "SELECT d.Linea, d.ColAdecuacion, RTRIM(d.Descripcion) as Descripcion, RTRIM(d.Simbolo) AS Simbolo " _
                        & "FROM detadecuacion d " _
                        & "WHERE d.codadecuacion = " & CodigoAdecuacion & "  and coladecuacion = " & Columnas & ""
                    cmd2 = New SqlCommand(sql2, cnn2)
                    dar2 = cmd2.ExecuteReader
                    ' A model with no detail lines in that column also returns early, again
                    ' without a Cabecera row, even when earlier models already added Detalle rows.
                    If dar2.HasRows = False Then : Return M_Dataset : End If
                    While dar2.Read
                        Linea = dar2("Linea")
                        ColAdecuacion = dar2("colAdecuacion")
                        Descripcion_Det = dar2("Descripcion")
                        Simbolo = dar2("Simbolo")
                        Dim Existe_Detalla As Boolean = False
                        Sql3 = ""
                        ' Accounts are matched to the current line by model code, line number and
                        ' column together, so the same line number in another column is not picked
                        ' up.
                        Sql3 = "SELECT d.Linea, RTRIM(d.cuenta) as Cuenta, RTRIM(d.Descripcion) as Descripcion, RTRIM(d.Accion) as Accion, RTRIM(d.Simbolo) as Simbolo " & vbNewLine _
                        & "from det2adecuacion d " & vbNewLine _
                        & "where(d.codadecuacion = " & CodigoAdecuacion & " And d.linea = " & Linea & " And d.ColAdecuacion = " & ColAdecuacion & ")"
                        cmd3 = New SqlCommand(Sql3, cnn3)
                        dar3 = cmd3.ExecuteReader
                        If dar3.HasRows = False Then
                        End If
                        ' Each account becomes its own Detalle row that repeats the model name,
                        ' column, line description, symbol and line number, with Numero3 = 1
                        ' marking an account row. Example: a line with three accounts adds three
                        ' rows and raises x by 3.
                        While dar3.Read
                            Cuenta = dar3("Cuenta")
                            Descripcion_Det2 = dar3("Descripcion")
                            Accion_Det2 = dar3("Accion")
                            Simbolo_Det2 = dar3("Simbolo")
                            drow = M_Dataset.Tables("Detalle").NewRow
                            drow("Campo1") = Nombre_Del_Informe
                            drow("Numero1") = Columnas
                            drow("Campo3") = Descripcion_Det
                            drow("Campo4") = Simbolo
                            drow("Numero2") = Linea
                            drow("Campo5") = Cuenta
                            drow("Campo6") = Descripcion_Det2
                            drow("Campo7") = Accion_Det2
                            drow("Campo8") = Simbolo_Det2
                            drow("Numero3") = 1
                            M_Dataset.Tables("Detalle").Rows.Add(drow)
                            x = x + 1
                            Existe_Detalla = True
                        End While
                        ' A line with no accounts still appears once, with Numero3 = 0 and Campo5
                        ' to Campo8 left unset, so the report shows every line of the column.
                        If Existe_Detalla = False Then
                            drow = M_Dataset.Tables("Detalle").NewRow
                            drow("Campo1") = Nombre_Del_Informe
                            drow("Numero1") = Columnas
                            drow("Campo3") = Descripcion_Det
                            drow("Campo4") = Simbolo
                            drow("Numero2") = Linea
                            drow("Numero3") = 0
                            M_Dataset.Tables("Detalle").Rows.Add(drow)
                            x = x + 1
                        End If

                        ' dar3 has to be closed before the next line runs another command on cnn3,
                        ' because that connection allows only one open reader at a time.
                        dar3.Close()
                    End While
                    ' dar2 is closed for the same reason before the next model row opens a new
                    ' reader on cnn2.
                    dar2.Close()
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                ' Numero1 counts every Detalle row added here, account rows and placeholder rows
                ' alike.
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
                ' The IsNot Nothing checks skip dar2 and dar3 when those fields hold no reader,
                ' such as after the early return for a code with no matching model.
                If dar2 IsNot Nothing Then dar2.Close()
                cnn2.Close()
                ser2.Cerrar(cnn2)
                If dar3 IsNot Nothing Then dar3.Close()
                cnn3.Close()
                ser3.Cerrar(cnn3)
            End Try
        Finally
            ser.Cerrar(cnn)
            ser2.Cerrar(cnn2)
            ser3.Cerrar(cnn3)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the DetAdecuacion lines of one model, with the description in Campo1 and the column in
    ''' Campo2, and puts the line count in the Cabecera row.
    ''' </summary>
    Function InfFormulas(ByVal Direccion As String, _
                        ByVal EmpCodigo As Long, _
                        ByVal EmpDescripcion As String, _
                        ByVal SucCodigo As Long, _
                        ByVal SucDescripcion As String, _
                        ByVal Codigo_De_Adecuacion As Long, _
                        ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' Unlike InfCalculoAuxiliar, no column filter is applied, so the lines of every column of
        ' the model are returned.
        sql = " SELECT RTRIM(d.Descripcion) AS Descripcion, RTRIM(d.Simbolo) AS Simbolo, d.ColAdecuacion " _
            & "FROM DetAdecuacion d " _
            & "WHERE CodAdecuacion = " & Codigo_De_Adecuacion & ""
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("Descripcion")
                    drow("Campo2") = dar("ColAdecuacion")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the PAIS rows of the company, each with the USUARIO description matching its
    ''' CODUSUARIO, in Campo1 to Campo4.
    ''' </summary>
    Function InfPais(ByVal Direccion As String, _
                            ByVal EmpCodigo As Long, _
                            ByVal EmpDescripcion As String, _
                            ByVal SucCodigo As Long, _
                            ByVal SucDescripcion As String, _
                            ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' The comma join with P.CODUSUARIO = U.CODUSUARIO behaves as an inner join, so a PAIS row
        ' whose CODUSUARIO has no USUARIO row is left out of both the listing and the count.
        sql = " SELECT RTRIM(P.NUMPAIS) AS NUMPAIS, RTRIM(P.DESPAIS) AS DESPAIS, RTRIM(P.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbNewLine _
                        & " FROM PAIS P, USUARIO U WHERE P.CODEMPRESA = " & EmpCodigo & " AND P.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMPAIS")
                    drow("Campo2") = dar("DESPAIS")
                    drow("Campo3") = dar("FECGRA")
                    drow("Campo4") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the CENTROCOSTO rows of the company in the same shape as InfPais: number, description,
    ''' FECGRA and user description in Campo1 to Campo4.
    ''' </summary>
    Function InfCentroDeCostos(ByVal Direccion As String, _
                            ByVal EmpCodigo As Long, _
                            ByVal EmpDescripcion As String, _
                            ByVal SucCodigo As Long, _
                            ByVal SucDescripcion As String, _
                            ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMCENTRO) AS NUMCENTRO, RTRIM(C.DESCENTRO) AS DESCENTRO, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbNewLine _
                    & " FROM CENTROCOSTO C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMCENTRO")
                    drow("Campo2") = dar("DESCENTRO")
                    drow("Campo3") = dar("FECGRA")
                    drow("Campo4") = dar("DESUSUARIO")

                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the COLOR rows of the company, optionally limited to a code range. Unlike the
    ''' functions that take Tamano_Titulo, it leaves Cabecera Numero15 unset.
    ''' </summary>
    Function InfColor(ByVal Direccion As String, _
                        ByVal EmpCodigo As Long, _
                        ByVal EmpDescripcion As String, _
                        ByVal SucCodigo As Long, _
                        ByVal SucDescripcion As String, _
                        Optional ByVal desdecodigo As String = "", _
                        Optional ByVal hastacodigo As String = "", _
                        Optional ByVal MENU As Long = 0) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMCOLOR) AS NUMCOLOR, RTRIM(C.DESCOLOR) AS DESCOLOR, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbNewLine _
                    & " FROM COLOR C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        ' Only MENU = 1 adds the range; any other value lists every color. The bounds are
        ' inclusive and are converted with Val, so empty text becomes 0. Example: desdecodigo "5"
        ' and hastacodigo "20" keep NUMCOLOR 5 through 20, and if desde is greater than hasta no
        ' rows match.
        If MENU = 1 Then
            sql = sql & " AND C.NUMCOLOR >= @DesdeCodigo AND C.NUMCOLOR <= @HastaCodigo"
        End If
        Try
            cmd = New SqlCommand(sql, cnn)
            ' The parameters are added under the same MENU condition as the SQL text, because the
            ' placeholders exist only in that case.
            If MENU = 1 Then
                cmd.Parameters.AddWithValue("@DesdeCodigo", Val(desdecodigo))
                cmd.Parameters.AddWithValue("@HastaCodigo", Val(hastacodigo))
            End If
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMCOLOR")
                    drow("Campo2") = dar("DESCOLOR")
                    drow("Campo3") = dar("FECGRA")
                    drow("Campo4") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                ' Numero1 counts only the colors that passed the range filter, when one was
                ' applied.
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the Talle rows of the company in Campo1 to Campo4 with their count; no title size is
    ''' set in Cabecera.
    ''' </summary>
    Function InfTalle(ByVal Direccion As String, _
                        ByVal EmpCodigo As Long, _
                        ByVal EmpDescripcion As String, _
                        ByVal SucCodigo As Long, _
                        ByVal SucDescripcion As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMTalle) AS NUMTalle, RTRIM(C.DESTalle) AS DESTalle, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbNewLine _
                    & " FROM Talle C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMTalle")
                    drow("Campo2") = dar("DESTalle")
                    drow("Campo3") = dar("FECGRA")
                    drow("Campo4") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the Responsable rows of the company in the same shape as InfTalle, with no title size
    ''' in Cabecera.
    ''' </summary>
    Function InfResponsable(ByVal Direccion As String, _
                        ByVal EmpCodigo As Long, _
                        ByVal EmpDescripcion As String, _
                        ByVal SucCodigo As Long, _
                        ByVal SucDescripcion As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        sql = " SELECT RTRIM(C.NUMResponsable) AS NUMResponsable, RTRIM(C.DESResponsable) AS DESResponsable, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO " & vbNewLine _
                     & " FROM Responsable C, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " AND C.CODUSUARIO = U.CODUSUARIO "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMResponsable")
                    drow("Campo2") = dar("DESResponsable")
                    drow("Campo3") = dar("FECGRA")
                    drow("Campo4") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the DEPARTAMENTO rows with their PAIS description: all countries when checkpais is
    ''' True, or only the country codpais when it is False.
    ''' </summary>
    Function InfDepartamento(ByVal Direccion As String, _
                            ByVal EmpCodigo As String, _
                            ByVal EmpDescripcion As String, _
                            ByVal SucCodigo As Long, _
                            ByVal SucDescripcion As String, _
                            ByVal codpais As String, _
                            ByVal checkpais As Boolean, _
                            ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        ' str1 starts as a single space, so the SQL text is still valid when no country filter is
        ' added.
        Dim str1 As String = " "
        If checkpais = False Then
            str1 = " AND D.CODPAIS = @CodPais "
        End If
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' The company code is sent as the @CodEmpresa parameter after Val converts the text, so a
        ' non-numeric EmpCodigo becomes 0 and matches only rows with CODEMPRESA 0.
        sql = "declare @Empre numeric(9) set @Empre = @CodEmpresa " & vbNewLine _
            & "SELECT RTRIM(D.NUMDEPARTAMENTO) AS NUMDEPARTAMENTO, RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, RTRIM(D.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, " & vbNewLine _
            & "D.CODPAIS, RTRIM(P.DESPAIS) AS DESPAIS " & vbNewLine _
            & "FROM DEPARTAMENTO D, PAIS P, USUARIO U WHERE D.CODEMPRESA = @CodEmpresa " & vbNewLine _
            & "AND D.CODUSUARIO = U.CODUSUARIO AND D.CODPAIS = P.CODPAIS " & str1 & " "
        Try
            cmd = New SqlCommand(sql, cnn)
            cmd.Parameters.AddWithValue("@CodEmpresa", Val(EmpCodigo))
            ' @CodPais is supplied only when the filter text was added to str1, keeping the
            ' parameter list in step with the placeholders in the SQL.
            If checkpais = False Then
                cmd.Parameters.AddWithValue("@CodPais", Val(codpais))
            End If
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMDEPARTAMENTO")
                    drow("Campo2") = dar("DESDEPARTAMENTO")
                    ' Campo3 carries DESPAIS here, which pushes FECGRA and DESUSUARIO to Campo4
                    ' and Campo5, unlike the column order of InfPais.
                    drow("Campo3") = dar("DESPAIS")
                    drow("Campo4") = dar("FECGRA")
                    drow("Campo5") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function

    ''' <summary>
    ''' Lists the CIUDAD rows with their DEPARTAMENTO and PAIS descriptions, optionally filtered by
    ''' country, by department or by both; setting a flag to True drops its filter.
    ''' </summary>
    Function InfCiudad(ByVal Direccion As String, _
                            ByVal EmpCodigo As Long, _
                            ByVal EmpDescripcion As String, _
                            ByVal SucCodigo As Long, _
                            ByVal SucDescripcion As String, _
                            ByVal codpais As Long, _
                            ByVal coddepartamento As Long, _
                            ByVal checkpais As Boolean, _
                            ByVal checkdepto As Boolean, _
                            ByVal Tamano_Titulo As String) As System.Data.DataSet
        Dim M_Dataset As New System.Data.DataSet
        Dim str1 As String = " "
        ' Filters are appended to str1 in turn. Example: checkpais False with codpais 2 and
        ' checkdepto False with coddepartamento 7 give " AND D.CODPAIS = 2 AND C.CODDEPARTAMENTO =
        ' 7 "; with both flags True, str1 stays a single space.
        If checkpais = False Then
            str1 = " AND D.CODPAIS = " & codpais & " "
        End If
        If checkdepto = False Then
            str1 = str1 & "AND C.CODDEPARTAMENTO = " & coddepartamento & " "
        End If
        M_Dataset.ReadXml(Direccion)
        cnn = ser.Abrir
        sql = ""
        ' The joins chain CIUDAD to DEPARTAMENTO to PAIS and to USUARIO, so a city whose
        ' department, country or user row is absent drops out of the listing and the count.
        sql = "declare @Empre numeric(9) set @Empre = " & EmpCodigo & " " & vbNewLine _
                 & " SELECT RTRIM(C.NUMCIUDAD) AS NUMCIUDAD, RTRIM(C.DESCIUDAD) AS DESCIUDAD, RTRIM(C.FECGRA) AS FECGRA, RTRIM(U.DESUSUARIO) AS DESUSUARIO, " & vbNewLine _
                 & " RTRIM(D.DESDEPARTAMENTO) AS DESDEPARTAMENTO, RTRIM(P.DESPAIS) AS DESPAIS " & vbNewLine _
                 & " FROM CIUDAD C, DEPARTAMENTO D, PAIS P, USUARIO U WHERE C.CODEMPRESA = " & EmpCodigo & " " & vbNewLine _
                 & " AND C.CODUSUARIO = U.CODUSUARIO " & vbNewLine _
                 & " AND C.CODDEPARTAMENTO = D.CODDEPARTAMENTO " & vbNewLine _
                 & " AND D.CODPAIS = P.CODPAIS " & str1 & " "
        Try
            cmd = New SqlCommand(sql, cnn)
            dar = cmd.ExecuteReader
            Try
                Dim drow As DataRow
                Dim x As Long = 0
                While dar.Read
                    drow = M_Dataset.Tables("Detalle").NewRow
                    drow("Campo1") = dar("NUMCIUDAD")
                    drow("Campo2") = dar("DESCIUDAD")
                    ' Campo3 and Campo4 carry department and country, which pushes FECGRA and
                    ' DESUSUARIO to Campo5 and Campo6.
                    drow("Campo3") = dar("DESDEPARTAMENTO")
                    drow("Campo4") = dar("DESPAIS")
                    drow("Campo5") = dar("FECGRA")
                    drow("Campo6") = dar("DESUSUARIO")
                    M_Dataset.Tables("Detalle").Rows.Add(drow)
                    x = x + 1
                End While
                drow = M_Dataset.Tables("Cabecera").NewRow
                drow("Campo1") = EmpDescripcion
                If Val(Tamano_Titulo) = 0 Then
                    Tamano_Titulo = 14
                End If
                drow("Numero15") = Val(Tamano_Titulo)
                drow("Numero1") = x
                M_Dataset.Tables("Cabecera").Rows.Add(drow)
            Finally
                dar.Close()
                cnn.Close()
                ser.Cerrar(cnn)
            End Try
        Finally
            ser.Cerrar(cnn)
        End Try
        Return M_Dataset
    End Function
End Class
