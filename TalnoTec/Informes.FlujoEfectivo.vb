' Builds a cash-flow report as a DataSet whose layout is loaded from the XML file at Direccion.
' The result has one Cabecera row with company data, fiscal dates and column titles, and Detalle
' rows with one amount column per column of the chosen adecuacion. For each column, the
' adecuacion's lines are read in order, and each line's sublines are combined into two amounts
' from account balances (Saldo), a computed result (CalculoResultado), formulas over earlier
' lines, or literal totals, while bracket and T symbols drive the class's MakeDs helpers. The
' first column appends Detalle rows and later columns overwrite the same rows by position O, so
' every column must yield the same row sequence. When EsVariacion is set the whole pass runs
' twice: first over the earlier periods, to keep a column of totals in AcumularColumnaTemp, then
' over the current periods.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient

Imports BD.Serclass
Imports Funcion.Cadena
Imports Funcion.ValidaFecha
Imports Funcion.ValidaNumero

Partial Public Class Informes
#Region "Flujo de Efectivo"
    ''' <summary>
    ''' Returns the class field ds once it is filled, and the next call disposes and replaces that
    ''' same field. Hasta1 and Hasta2 are assigned to a Date, so they must convert to dates under
    ''' the current culture. A Tamano_Titulo that Val reads as 0 becomes 14. Each Desde/Hasta pair
    ''' is a period handed to Saldo, and which pair feeds which amount depends on the subline's
    ''' Saldo type further down.
    ''' </summary>
    Public Function FlujoEfectivo( _
    ByVal Direccion As String, _
    ByVal EmpCodigo As Long, _
    ByVal EmpDescripcion As String, _
    ByVal SucCodigo As Long, _
    ByVal SucDescripcion As String, _
    ByVal UsuCodigo As Long, _
    ByVal Desde1 As String, _
    ByVal Hasta1 As String, _
    ByVal Desde2 As String, _
    ByVal Hasta2 As String, _
    ByVal Desde3 As String, _
    ByVal Hasta3 As String, _
    ByVal Codigo_De_Adecuacion As Long, _
    ByVal Activo As String, _
    ByVal Pasivo As String, _
    ByVal Ingresos As String, _
    ByVal Egresos As String, _
    ByVal Resultados As String, _
    ByVal Patrimonio As String, _
    ByVal Formulario_Numero As String, _
    ByVal Numero_De_Orden As String, _
    ByVal Nombre_Del_Formulario As String, _
    ByVal Desde_Centro_De_Costos As Long, _
    ByVal Hasta_Centro_De_Costos As Long, _
    ByVal Desde_Sucursal As Long, _
    ByVal Hasta_Sucursal As Long, _
    ByVal Tamano_Titulo As String, _
Optional ByVal EsVariacion As Boolean = False, _
Optional ByVal ConColumnaDeTotales As Boolean = True, _
Optional ByVal FactorCambio As Integer = 0, _
Optional ByVal MonInforme As Integer = 1, _
Optional ByVal MonPrincipal As Integer = 0, _
Optional ByVal MonSecundaria As Integer = 0, _
Optional ByVal Redondeo As Integer = 0 _
    ) As DataSet

        ' Set by a ")" line or a "T" subline and consumed by the next written row. That row puts
        ' its amounts in the total fields (Campo2, Campo4, Numero3 to Numero6) and then resets the
        ' flag.
        Dim Titulo As Boolean = False
        Dim CampoT As String
        Dim CampoAnterior As String

        ' Set by a "]" line. Like Titulo, it is consumed and reset by the next row written, which
        ' then takes the accumulated totals.
        Dim Impresion As Boolean = False
        Dim Sumar As Boolean = False

        Dim dr As DataRow
        Dim CTempo As String

        Dim CuentaResultados As String
        Dim CuentaSelected As String
        Dim SaldoResultadoActual As Decimal
        Dim SaldoResultadoAnterior As Decimal
        Dim Simbolo_Resultado As String
        Dim DescripcionResultado As String

        Dim TotalizarAcumularDebe As Decimal
        Dim TotalizarAcumularHaber As Decimal

        ' Written to Numero5 and Numero6 of title and "]" rows; they are zero for "E" lines and
        ' for "T" lines without a pending title.
        Dim TotalizarExcluirDebe As Decimal
        Dim TotalizarExcluirHaber As Decimal

        Dim SaldoDebe As Decimal
        Dim SaldoHaber As Decimal

        Dim Descripcion As String
        Dim Descripcion2 As String
        Dim DescripcionLinea As String

        Dim SubLinea As String

        Dim Cuenta As String

        Dim Simbolo As String
        Dim Simbolo2 As String
        Dim A As String

        ' Counts the column titles read from DesColumnas. The column loop runs d from 11 to
        ' LugarCampo + 10, and its last value is kept for the totals column rather than for a
        ' column of lines.
        Dim LugarCampo As Integer
        ' Index of the Detalle row that the current column writes into. It is reset to 0 before
        ' each column after the first and is reused as the loop variable of the totals column.
        Dim O As Integer

        ' Keeps only the COLADECUACION of the last row returned by DetAdecuacion(..., 0).
        Dim ColumnasAdecuacion As Integer
        Dim Linea As String
        Dim LineaOriginal As String
        Dim CodAdecuacion As String
        Dim ColAdecuacion As String

        Dim DescripcionColumna As String
        Dim CodigoColumna As String
        Dim ColumnaTitulo As Integer

        Dim SaldoDebeTemp As Decimal
        Dim SaldoHaberTemp As Decimal


        Dim LineaFecha As Long

        Dim DesdeVariacion As String
        Dim HastaVariacion As String

        Dim SaldoDebeTotal As Decimal
        Dim SaldoHaberTotal As Decimal

        Dim Impresion2 As Boolean
        Dim Negrita As Integer

        Dim NumeroOrden As String

        ' The previous DataSet in the field is disposed and replaced. ReadXml must supply the
        ' Cabecera and Detalle tables with every Campo and Numero column used below, or the
        ' indexers throw.
        ds.Dispose()

        'DataSet
        ds = New DataSet

        ds.ReadXml(Direccion)

        ' Detalle is emptied so that the rows appended by the first column start at index 0, which
        ' the positional writes through O rely on.
        ds.Tables("Detalle").Clear()

        ' These two connections are closed at the end of the method, also when an exception
        ' escapes the loops.
        cnn = ser.Abrir()
        cnn2 = ser.Abrir()
        Try

        '
        Dim CambiosDentroDelMismoNivel As Integer
        Dim PrimerDed As Integer
        Dim PrimerAnte As Integer

        Dim Variacion As Integer
        Dim Tipo As String
        Dim Tipo2 As String
        Dim NegritaActual As Integer
        Dim NegritaSiguiente As Integer

        Dim DesdeVariacion2 As String
        Dim DesdeVariacion3 As String
        Dim HastaVariacion2 As String
        Dim HastaVariacion3 As String
        '
        dr = ds.Tables("Cabecera").NewRow

        Dim adecuacion As New sentAdecuacion.Adecuacion()

        ' Each row of DesColumnas names one column, and its Descripcion goes into Campo11, Campo12
        ' and so on of the header row. Since LugarCampo starts at zero, three rows fill Campo11 to
        ' Campo13 and leave LugarCampo at 3. Campo1 to Campo9 are filled from the company query
        ' below.
        dar = adecuacion.DesColumnas(Codigo_De_Adecuacion)
        Dim No As Integer
        Dim Nombre As String
        Dim Linea1 As String
        Dim Linea2 As String
        Dim Linea3 As String
        Dim Monto1 As String
        Dim Monto2 As String
        Dim Monto3 As String

        No = 11
        CampoT = "Campo"
        CampoAnterior = "Campo"
        Do While dar.Read
            Nombre = dar("Descripcion")
            CampoT = "Campo" & No.ToString
            dr(CampoT) = Nombre
            No = No + 1

            LugarCampo = LugarCampo + 1

        Loop
        dar.Close()

        '
        '*
        '* EMPRESA
        '*
        CTempo = ""
        ' Joins empresa, conparametro and plancuentas on the company code and the configured
        ' result account. A company whose result account has no plancuentas row returns nothing,
        ' and the header row is then never added. EmpCodigo is a Long concatenated into the text.
        CTempo = " SELECT 																	" & vbCrLf & _
                 " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA,	        " & vbCrLf & _
                 " RTRIM(isnull(e.nomcontribuyente,   '')) 		AS NOMCONTRIBUYENTE,		" & vbCrLf & _
                 " RTRIM(isnull(e.ruccontribuyente,   '')) 		AS RUCCONTRIBUYENTE, 		" & vbCrLf & _
                 " RTRIM(isnull(e.nomrepresentante,   '')) 		AS NOMREPRESENTANTE, 		" & vbCrLf & _
                 " RTRIM(isnull(e.rucrepresentante,   ''))		AS RUCREPRESENTANTE, 		" & vbCrLf & _
                 " RTRIM(isnull(c.nomcontador,        '')) 		AS NOMCONTADOR,    			" & vbCrLf & _
                 " RTRIM(isnull(c.ruccontador,        '')) 		AS RUCONTADOR,     			" & vbCrLf & _
                 " RTRIM(isnull(c.formularionro,      '')) 		AS FORMULARIONRO,   		" & vbCrLf & _
                 " c.cuentaresultado 					        	AS RESULTADO,   			" & vbCrLf & _
                 " p.numplancuenta								AS NUMRESULTADO,  			" & vbCrLf & _
                 " rtrim(isnull(p.desplancuenta,      ''))    	AS DESRESULTADO,  			" & vbCrLf & _
                 " RTRIM(isnull(c.nroorden2,          ''))    	AS NROORDEN,				" & vbCrLf & _
                 " RTRIM(isnull(c.inicio,			     ''))		AS INICIO,					" & vbCrLf & _
                 " RTRIM(isnull(c.fin,			         ''))       AS FIN   			    	" & vbCrLf & _
                 " FROM empresa e, conparametro c, plancuentas p       					    " & vbCrLf & _
                 " WHERE e.codempresa =  c.codempresa               				        " & vbCrLf & _
                 " AND p.codplancuenta = c.cuentaresultado        					        " & vbCrLf & _
                 " AND e.codempresa = " & EmpCodigo & "												            "
        Dim c As Integer
        Dim d As Integer
        Dim Tope As Integer
        ' Both nested Try blocks have empty Catch clauses, so a failing query or date conversion
        ' stops filling the header silently and the method carries on with the detail.
        Try
            cmd = New SqlCommand(CTempo, cnn)
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader()
            Try
                Do While (dar.Read())
                    '
                    ' SE ASIGNAN LOS DATOS DEL LA EMPRESA TOMADA COMO PRINCIPAL
                    ' O TITULAR
                    '
                    dr("Campo1") = dar("NOMFANTASIA")
                    dr("Campo2") = dar("NOMCONTRIBUYENTE")
                    dr("Campo3") = dar("RUCCONTRIBUYENTE")
                    dr("Campo4") = dar("NOMREPRESENTANTE")
                    dr("Campo5") = dar("NOMCONTADOR")
                    dr("Campo6") = dar("RUCONTADOR")

                    ' The result account's number and description are kept for sublines whose
                    ' description starts with #RESULTADO, which take them in place of their own
                    ' account.
                    CuentaResultados = dar("RESULTADO")
                    Simbolo_Resultado = dar("NUMRESULTADO")
                    DescripcionResultado = dar("DESRESULTADO")
                    dr("Campo7") = Formulario_Numero
                    dr("Campo8") = Numero_De_Orden
                    dr("Campo9") = Nombre_Del_Formulario
                    Dim Fecha As Date

                    ' INICIO and FIN come back as trimmed strings and are converted to Date
                    ' implicitly under Option Strict Off. Numero1 to Numero6 receive the day,
                    ' month and year of start and end.
                    Fecha = dar("INICIO")

                    dr("Numero1") = Fecha.Day
                    dr("Numero2") = Fecha.Month
                    dr("Numero3") = Fecha.Year

                    Fecha = dar("FIN")

                    dr("Numero4") = Fecha.Day
                    dr("Numero5") = Fecha.Month
                    dr("Numero6") = Fecha.Year

                    ' Only the years of the first two period ends go into the header, as Numero7
                    ' and Numero8.
                    Fecha = Hasta1

                    dr("Numero7") = Fecha.Year

                    Fecha = Hasta2

                    dr("Numero8") = Fecha.Year

                    ' Val returns 0 for an empty or non-numeric size, so the default 14 is stored
                    ' instead. The Integer is converted back to a String because the parameter is
                    ' a String.
                    If Val(Tamano_Titulo) = 0 Then

                        Tamano_Titulo = 14

                    End If
                    dr("Numero15") = Val(Tamano_Titulo)
                    ds.Tables("Cabecera").Rows.Add(dr)
                Loop

                dar.Close()
            Catch
            End Try
        Catch
        End Try

        ' Column 0 details are read only to learn COLADECUACION.
        dar = adecuacion.DetAdecuacion(Codigo_De_Adecuacion, 0)

        Do While dar.Read
            ColumnasAdecuacion = dar("COLADECUACION")
        Loop

        dar.Close()

        ' With a single column, LugarCampo grows by one so that column is processed as lines.
        ' Example: one title and COLADECUACION 1 give LugarCampo 2, so d = 11 reads column 1, and
        ' d = 12 reaches the totals branch, which does nothing because ColumnasAdecuacion is not
        ' above 1.
        If ColumnasAdecuacion = 1 Then LugarCampo = LugarCampo + 1

        ' Variation mode keeps the three requested periods and runs the column pass twice (Tope
        ' 2). LugarCampo is lowered here and raised back at the start of the first pass, so the
        ' first pass covers one more column than the second.
        If EsVariacion = True Then


            DesdeVariacion = Desde1
            DesdeVariacion2 = Desde2
            DesdeVariacion3 = Desde3

            HastaVariacion = Hasta1

            HastaVariacion2 = Hasta2
            HastaVariacion3 = Hasta3
            '
            ' EN CASO DE QUE SEA UNA VARIACION
            '

            LugarCampo = LugarCampo - 1

            Tope = 2


        Else

            Tope = 1

        End If

        MakeTableAcumularColumna()

        '
        For c = 1 To Tope
            '
            ' EN CASO DE QUE SEA UNA VARIACION
            '
            If EsVariacion = True And c = 1 Then
                '
                '**************************************************************
                '*
                '*      CODIGO PARA EL ANTERIOR DENTRO DE LA VARIACION 
                '*
                '**************************************************************
                '

                MakeTableAcumularColumnaTemp()

                ' In the first variation pass every period moves one step back: the second period
                ' becomes the first, and the third fills both remaining slots. "Actual" sublines
                ' therefore return the earlier figures.
                Desde1 = DesdeVariacion2
                Hasta1 = HastaVariacion2


                Desde2 = DesdeVariacion3
                Hasta2 = HastaVariacion3

                Desde3 = DesdeVariacion3
                Hasta3 = HastaVariacion3

                LugarCampo = LugarCampo + 1

            Else


                If EsVariacion = True Then
                    '
                    '**************************************************************
                    '*
                    '*      CODIGO PARA EL ACTUAL DENTRO DE LA VARIACION 
                    '*
                    '**************************************************************
                    '
                    MakeTableAcumularColumna()
                    ' The second pass rebuilds the helper tables and empties Detalle, so the rows
                    ' from the first pass are discarded. Only their column totals survive, in
                    ' AcumularColumnaTemp, which is not rebuilt here.
                    MakeTableAcumular()
                    MakeTable()

                    '
                    ds.Tables("Detalle").Clear()

                    O = 0

                    Desde1 = DesdeVariacion
                    Hasta1 = HastaVariacion

                    Desde2 = DesdeVariacion2
                    Hasta2 = HastaVariacion2

                    Desde3 = DesdeVariacion3
                    Hasta3 = HastaVariacion3

                    ' Example: three titles and COLADECUACION 3 give LugarCampo 3, then 2 after
                    ' the variation adjustment. Pass one runs with 3 (columns 1 and 2, totals in
                    ' Numero13). Pass two runs with 2 (column 1, totals in Numero12, earlier
                    ' totals in Numero13).
                    LugarCampo = LugarCampo - 1

                End If


            End If

            '
            For d = 11 To LugarCampo + 10
                '
                Dim SaldoDebeT(15000) As Decimal
                Dim ContaT As Long = 1

                Dim SaldoHaberT(15000) As Decimal
                Dim ContaTH As Long = 1

                ' Every d before the last processes one column of lines. The first column (d = 11)
                ' calls MakeTable and appends rows; later columns reset O to 0 and overwrite the
                ' rows already there.
                If d < LugarCampo + 10 Then

                    If d > 11 Then

                        O = 0

                    Else

                        MakeTable()

                    End If

                    ' Column k of the adecuacion is stored in Numero(10 + k), so column 1 goes to
                    ' Numero11, leaving Numero1 to Numero10 for the fixed amounts and flags.
                    CampoT = "Numero" & d.ToString

                    MakeTableAcumular()

                    ' Lines of column d - 10, in the order returned. That order fixes both the row
                    ' order and the positions used by #LINEA.
                    dar = adecuacion.DetAdecuacion(Codigo_De_Adecuacion, d - 10)

                    Do While dar.Read

                        Linea = dar("Linea")
                        CodAdecuacion = dar("CodAdecuacion")
                        ColAdecuacion = dar("ColAdecuacion")
                        DescripcionLinea = dar("Descripcion")
                        Simbolo2 = dar("Simbolo")

                        ' One query per line fetches its sublines. The line's totals restart at
                        ' zero so each line sums only its own sublines.
                        dar2 = adecuacion.DetAdecuacion2(Codigo_De_Adecuacion, Linea, ColAdecuacion)

                        SaldoDebeTotal = 0

                        SaldoHaberTotal = 0
                        TotalizarAcumularDebe = 0

                        TotalizarAcumularHaber = 0

                        ' A keeps the first account of the line for Campo3 or Campo4. "E", "+" and
                        ' "-" lines blank it before the row is written, so only rows from the
                        ' other symbols show it.
                        A = ""

                        Do While dar2.Read

                            NumeroOrden = ""

                            SubLinea = dar2("SubLinea")
                            LineaOriginal = dar2("Linea")
                            CodAdecuacion = dar2("CodAdecuacion")
                            ColAdecuacion = dar2("ColAdecuacion")
                            Cuenta = dar2("Cuenta")
                            CuentaSelected = Cuenta
                            If A = "" Then
                                A = CuentaSelected

                            End If

                            ' Tipo picks which periods the subline uses; a #RESULTADO subline
                            ' overwrites it.
                            Tipo = dar2("Saldo")
                            Descripcion = dar2("Descripcion")
                            Simbolo = dar2("Simbolo")

                            ' Substring(0, 10) throws for descriptions shorter than ten
                            ' characters, and the empty Catch then lets them go on to the #LINEA
                            ' test.
                            If Trim(Simbolo) = "F" Then

                                Try
                                    If Descripcion.Substring(0, 10).ToUpper = "#RESULTADO" Then

                                        ' #RESULTADO replaces, rather than adds to, the totals
                                        ' with CalculoResultado for periods 1 and 2. Because
                                        ' Simbolo becomes "+" and Tipo "Actual", the +/- block
                                        ' below then adds the Saldo of the result account for the
                                        ' same periods on top.
                                        SaldoDebeTotal = CalculoResultado(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, Tamano_Titulo)
                                        SaldoHaberTotal = CalculoResultado(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, Tamano_Titulo)

                                        Cuenta = Simbolo_Resultado
                                        CuentaSelected = Cuenta
                                        ' A is replaced only when the first subline's account read
                                        ' as "0".
                                        If A = "0" Then
                                            A = CuentaSelected
                                        End If

                                        Tipo = "Actual"
                                        Descripcion = DescripcionResultado
                                        Simbolo = "+"
                                    End If
                                Catch
                                End Try

                                ' Parses "#LINEA<position><operator><operand>": characters from
                                ' index 6 up to the first *, %, /, + or - form the position, and
                                ' Iniciador stops on the operator. Example: "#LINEA3*2" gives
                                ' NumeroOriginal "3", Accion "*" and Iniciador 7. Without an
                                ' operator, the loop ends with Iniciador equal to the length and
                                ' Accion stays empty.
                                If Descripcion.ToUpper.StartsWith("#LINEA") Then

                                    Dim Numero As String
                                    Dim Numero2 As String
                                    Dim Numero3 As String
                                    Dim NumeroOriginal As String
                                    Dim Accion As String

                                    Numero = ""
                                    Numero2 = ""
                                    Numero3 = ""
                                    NumeroOriginal = ""
                                    Accion = ""

                                    Dim Iniciador As Integer
                                    For Iniciador = 6 To Descripcion.Length - 1
                                        If Descripcion.Substring(Iniciador, 1) = "*" Then
                                            Accion = "*"
                                            Exit For
                                        ElseIf Descripcion.Substring(Iniciador, 1) = "%" Then
                                            Accion = "%"
                                            Exit For

                                        ElseIf Descripcion.Substring(Iniciador, 1) = "/" Then
                                            Accion = "/"
                                            Exit For
                                        ElseIf Descripcion.Substring(Iniciador, 1) = "+" Then
                                            Accion = "+"
                                            Exit For
                                        ElseIf Descripcion.Substring(Iniciador, 1) = "-" Then
                                            Accion = "-"
                                            Exit For
                                        Else
                                            NumeroOriginal = NumeroOriginal & Descripcion.Substring(Iniciador, 1)
                                        End If
                                    Next

                                    Try

                                        Dim Contador2 As Integer
                                        For Contador2 = Iniciador To Descripcion.Length - 1
                                            If Descripcion.Substring(Contador2, 6) = "#LINEA" Then
                                                Numero = Descripcion.Substring(Contador2, Descripcion.Length - Contador2)
                                                Numero = SoloNumeros(Numero)
                                            End If
                                            Numero3 = Numero3 & Descripcion.Substring(Contador2, 1)
                                        Next

                                    Catch ex As Exception

                                    End Try

                                    ' The operand is whatever SoloNumeros returns for the text
                                    ' from the operator onward, "*2" in the example.
                                    Numero2 = Descripcion.Substring(Iniciador, Descripcion.Length - Iniciador)
                                    Numero2 = SoloNumeros(Numero2)

                                    ' NumeroOriginal and Numero2 are strings converted implicitly
                                    ' to an index and a number. For "#LINEA3*2", both totals
                                    ' become the values at position 3 times the operand; with "%"
                                    ' and an operand of 50 they are halved. An empty Accion leaves
                                    ' the totals as they were, and "/" with a zero operand throws
                                    ' DivideByZeroException out of the method through the Finally.
                                    Select Case Accion

                                        Case "*"

                                            SaldoDebeTotal = SaldoDebeT(NumeroOriginal) * Numero2
                                            SaldoHaberTotal = SaldoHaberT(NumeroOriginal) * Numero2

                                        Case "%"

                                            SaldoDebeTotal = SaldoDebeT(NumeroOriginal) * Numero2 / 100
                                            SaldoHaberTotal = SaldoHaberT(NumeroOriginal) * Numero2 / 100

                                        Case "/"

                                            SaldoDebeTotal = SaldoDebeT(NumeroOriginal) / Numero2
                                            SaldoHaberTotal = SaldoHaberT(NumeroOriginal) / Numero2

                                        Case "+"

                                            SaldoDebeTotal = SaldoDebeT(NumeroOriginal) + Numero2
                                            SaldoHaberTotal = SaldoHaberT(NumeroOriginal) + Numero2

                                        Case "-"

                                            SaldoDebeTotal = SaldoDebeT(NumeroOriginal) - Numero2
                                            SaldoHaberTotal = SaldoHaberT(NumeroOriginal) - Numero2

                                    End Select

                                End If
                            End If

                            '
                            ' CONTROL PARA LOS CASOS DEL TOTAL
                            '
                            If Trim(Simbolo) = "T" Then

                                SaldoDebeTotal = SoloNumeros(Descripcion)
                                SaldoHaberTotal = SoloNumeros(Descripcion)
                                Titulo = True

                            End If

                            ' Only element 1 of Saldo's result is used, and Tipo decides the
                            ' periods. "Actual" takes period 1 for Debe and period 2 for Haber;
                            ' "Anterior" takes periods 2 and 3; "Variacion" takes the differences
                            ' period 1 minus 2 and period 2 minus 3. A subline with any other Tipo
                            ' adds nothing.
                            If Trim(Simbolo) = "+" Or Trim(Simbolo) = "-" Then

                                Select Case Tipo

                                    Case "Anterior"


                                        If Trim(Simbolo) = "+" Then
                                            If Sumar = True Then




                                            Else

                                                SaldoDebeTotal = SaldoDebeTotal + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                                SaldoHaberTotal = SaldoHaberTotal + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)

                                            End If
                                        ElseIf Trim(Simbolo) = "-" Then

                                            SaldoDebeTotal = SaldoDebeTotal - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                            SaldoHaberTotal = SaldoHaberTotal - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)

                                        End If
                                    Case "Actual"

                                        If Trim(Simbolo) = "+" Then

                                            SaldoDebeTotal = SaldoDebeTotal + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                            SaldoHaberTotal = SaldoHaberTotal + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)

                                        ElseIf Trim(Simbolo) = "-" Then

                                            SaldoDebeTotal = SaldoDebeTotal - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                            SaldoHaberTotal = SaldoHaberTotal - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)

                                        End If

                                    Case "Variacion"

                                        If Trim(Simbolo) = "+" Then

                                            ' Example: balances of 100, 70 and 40 for periods 1 to
                                            ' 3 give Debe +30 and Haber +30 for a "+" subline, or
                                            ' -30 each for "-". Each Variacion subline calls Saldo
                                            ' four times.
                                            SaldoDebeTotal = SaldoDebeTotal + (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                            SaldoHaberTotal = SaldoHaberTotal + (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))

                                        ElseIf Trim(Simbolo) = "-" Then

                                            SaldoDebeTotal = SaldoDebeTotal - (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                            SaldoHaberTotal = SaldoHaberTotal - (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 5, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                        End If

                                End Select

                            End If

                        Loop

                        dar2.Close()

                        ' The line's own "-" symbol negates the amounts handed to MakeDsTotalizar.
                        ' This runs for every line, bracket lines included, before the symbol
                        ' handling below.
                        If Trim(Simbolo2) = "-" Then

                            MakeDsTotalizar(SaldoDebeTotal * -1, SaldoHaberTotal * -1)

                        Else

                            MakeDsTotalizar(SaldoDebeTotal, SaldoHaberTotal)

                        End If

                        ' "(" and "[" call the opening helpers, while ")" and "]" only raise
                        ' Titulo or Impresion for the next written row, since bracket lines get no
                        ' row of their own. Bracket lines and any unlisted symbol leave
                        ' Descripcion2, SaldoDebe and SaldoHaber as the previous line set them,
                        ' and those values are stored again at their position.
                        Select Case Simbolo2.Trim

                            Case "["

                                MakeDsAbrirAcumular()

                            Case "]"

                                Impresion = True

                            Case "("

                                MakeDsAbrir()

                            Case ")"

                                Titulo = True

                            Case "T"

                                Descripcion2 = DescripcionLinea

                                ' Simbolo here is the last subline's symbol, or the previous
                                ' line's if this line had no sublines. A literal "T" subline
                                ' supplies the amounts directly; otherwise MakeDsTotal and
                                ' MakeDsTotal2 provide them. The Balance helpers then give Numero5
                                ' and Numero6 before MakeDsCerrar.
                                If Titulo = True Then

                                    If Simbolo = Nothing Then Simbolo = ""

                                    If Trim(Simbolo) = "T" Then
                                        SaldoDebe = SaldoDebeTotal
                                        SaldoHaber = SaldoHaberTotal
                                    Else
                                        SaldoDebe = MakeDsTotal()
                                        SaldoHaber = MakeDsTotal2()
                                    End If
                                    TotalizarExcluirDebe = MakeDsTotalBalance()
                                    TotalizarExcluirHaber = MakeDsTotal2Balance()
                                    MakeDsTotalizarAcumular(TotalizarExcluirDebe, TotalizarExcluirHaber)
                                    MakeDsCerrar()

                                Else

                                    ' A "T" line without a pending title writes zero amounts,
                                    ' unless a pending "]" below supplies them.
                                    SaldoDebe = 0
                                    SaldoHaber = 0

                                    TotalizarExcluirDebe = 0
                                    TotalizarExcluirHaber = 0


                                End If

                                ' A pending "]" overrides the amounts with MakeDsTotalAcumular and
                                ' MakeDsTotal2Acumular, each called twice, and calls
                                ' MakeDsCerrarAcumular before the same values go to
                                ' MakeDsTotalizarAcumular.
                                If Impresion Then

                                    SaldoDebe = MakeDsTotalAcumular()
                                    SaldoHaber = MakeDsTotal2Acumular()

                                    TotalizarExcluirDebe = MakeDsTotalAcumular()
                                    TotalizarExcluirHaber = MakeDsTotal2Acumular()

                                    MakeDsCerrarAcumular()

                                    MakeDsTotalizarAcumular(TotalizarExcluirDebe, TotalizarExcluirHaber)

                                End If

                                ' Numero10 marks total rows with 1; the other listed cases set 0.
                                Negrita = 1
                            Case "E"

                                ' An "E" line writes a spacer row with description "." and zero
                                ' amounts.
                                Descripcion2 = "."
                                SaldoDebe = 0
                                SaldoHaber = 0

                                TotalizarExcluirDebe = 0
                                TotalizarExcluirHaber = 0
                                A = ""
                                Negrita = 0

                            Case "F"

                                ' An "F" line shows the formula or result totals and also passes
                                ' them to MakeDsTotalizarBalance.
                                MakeDsTotalizarBalance(SaldoDebeTotal, SaldoHaberTotal)

                                Descripcion2 = DescripcionLinea
                                SaldoDebe = SaldoDebeTotal
                                SaldoHaber = SaldoHaberTotal
                                Negrita = 0

                            Case "+"

                                Descripcion2 = DescripcionLinea
                                SaldoDebe = SaldoDebeTotal
                                SaldoHaber = SaldoHaberTotal
                                A = ""

                                Negrita = 0

                            Case "-"

                                A = ""
                                Descripcion2 = DescripcionLinea
                                ' The row shows the negated sum, matching the negated values given
                                ' to MakeDsTotalizar above.
                                SaldoDebe = SaldoDebeTotal * -1
                                SaldoHaber = SaldoHaberTotal * -1
                                Negrita = 0

                        End Select

                        ' A value is stored at the next position for every line, bracket lines
                        ' included, so #LINEA positions count all lines of the column. Example:
                        ' lines "(", "+", "T" occupy positions 1, 2 and 3.
                        SaldoDebeT(ContaT) = SaldoDebe
                        ContaT = ContaT + 1

                        SaldoHaberT(ContaTH) = SaldoHaber
                        ContaTH = ContaTH + 1

                        ' Bracket lines end here, without a row and without moving O.
                        If Trim(Simbolo2) <> "(" And Trim(Simbolo2) <> ")" And Trim(Simbolo2) <> "[" And Trim(Simbolo2) <> "]" Then


                            ' Plain rows use Campo1, Campo3, Numero1 and Numero2. Rows after ")",
                            ' a "T" subline or "]" use Campo2, Campo4 and Numero3 to Numero6
                            ' instead. Both kinds copy the description to Campo5 and SaldoDebe to
                            ' the column field CampoT.
                            dr = ds.Tables("Detalle").NewRow
                            '
                            If Titulo = False And Impresion = False Then
                                '
                                dr("Campo1") = Descripcion2
                                dr("Campo5") = Descripcion2
                                dr("Campo3") = A

                                dr("Numero1") = SaldoDebe
                                dr(CampoT) = SaldoDebe
                                dr("Numero2") = SaldoHaber

                            End If
                            '
                            Dim IsItT As Boolean = False

                            Dim Simbolo3 As String

                            Simbolo3 = Simbolo2.Trim

                            ' Titulo is cleared here, so a pending title applies to one row only.
                            If Titulo = True Then


                                dr("Campo5") = Descripcion2
                                dr("Campo2") = Descripcion2
                                dr("Campo4") = A
                                dr("Numero3") = SaldoDebe
                                dr(CampoT) = SaldoDebe
                                dr("Numero4") = SaldoHaber
                                dr("Numero5") = TotalizarExcluirDebe
                                dr("Numero6") = TotalizarExcluirHaber
                                Titulo = False

                                If Simbolo2.Trim = "T" Then

                                    IsItT = True



                                End If

                            End If

                            If Impresion = True Then

                                dr("Campo5") = Descripcion2
                                dr("Campo2") = Descripcion2
                                dr("Campo4") = A
                                dr("Numero3") = SaldoDebe
                                dr(CampoT) = SaldoDebe
                                dr("Numero4") = SaldoHaber
                                dr("Numero5") = TotalizarExcluirDebe
                                dr("Numero6") = TotalizarExcluirHaber
                                Impresion = False

                            End If

                            ' Numero9 is set to 1 when the last subline's account, or the result
                            ' account for #RESULTADO, is "1" or "2"; otherwise it is left unset.
                            If CuentaSelected = "1" Or CuentaSelected = "2" Then

                                dr("Numero9") = 1

                            End If

                            dr("Numero10") = Negrita
                            ' The first column appends the row, and later columns write only their
                            ' CampoT into row O. Each column must therefore produce the same
                            ' number of non-bracket lines in the same order, or Rows(O) points at
                            ' the wrong row or past the end.
                            If d = 11 Then

                                ds.Tables("Detalle").Rows.Add(dr)

                                MakeDsAcumularColumna()

                                If Simbolo2.Trim = "T" Then

                                    ' Each written row also feeds MakeDsAcumularColumnaTotalizar
                                    ' at index O. For "T" lines it gets zero; for other lines it
                                    ' gets SaldoDebe, passed as both arguments.
                                    MakeDsAcumularColumnaTotalizar(CDec(0), CDec(0), O)

                                Else

                                    MakeDsAcumularColumnaTotalizar(SaldoDebe, SaldoDebe, O)

                                End If

                                O = O + 1
                            Else

                                ds.Tables("Detalle").Rows(O).Item(CampoT) = dr(CampoT)

                                If Simbolo2.Trim = "T" Then

                                    MakeDsAcumularColumnaTotalizar(CDec(0), CDec(0), O)

                                Else

                                    MakeDsAcumularColumnaTotalizar(SaldoDebe, SaldoDebe, O)

                                End If

                                O = O + 1

                            End If
                        End If

                    Loop

                    dar.Close()

                Else
                    '
                    '**************************************************************
                    '*
                    '*      CODIGO PARA EL ACUMULADOR DE COLUMNAS 
                    '*
                    '**************************************************************
                    '

                    If ColumnasAdecuacion > 1 Then

                        ' The last d is the totals column. It runs only with more than one
                        ' adecuacion column and ConColumnaDeTotales, and copies item 1 of each
                        ' AcumularColumna row into Numero(d) of the Detalle row with the same
                        ' index, so AcumularColumna must not have more rows than Detalle.
                        If ConColumnaDeTotales = True Then

                            CampoT = "Numero" & d.ToString
                            '
                            For O = 0 To AcumularColumna.Rows.Count - 1

                                ' In the second variation pass, the earlier-period totals saved
                                ' during the first pass go into the next field, Numero(d + 1).
                                If EsVariacion = True And c = 2 Then

                                    CampoAnterior = "Numero" & CStr(d + 1)
                                    ds.Tables("Detalle").Rows(O).Item(CampoAnterior) = AcumularColumnaTemp.Rows(O).Item(1)

                                End If


                                ds.Tables("Detalle").Rows(O).Item(CampoT) = AcumularColumna.Rows(O).Item(1)

                                ' In the first pass each column total is also copied into
                                ' AcumularColumnaTemp, the only data carried into the second pass
                                ' because Detalle is cleared there. After this loop O equals the
                                ' row count until the second pass resets it.
                                If EsVariacion = True And c = 1 Then

                                    MakeDsAcumularColumnaTemp()
                                    MakeDsAcumularColumnaTotalizarTemp(AcumularColumna.Rows(O).Item(1), AcumularColumna.Rows(O).Item(1), O)

                                End If


                            Next
                        End If

                    End If

                End If

            Next

        Next

        ' cnnPer is a class-level connection, released here only when its Database name is
        ' non-empty. This runs inside the Try, so an exception earlier in the loops skips it.
        If cnnPer.Database <> "" Then

            ser.Cerrar(cnnPer)
            cnnPer.Close()

        End If

        Finally
        cnn.Close()
        cnn2.Close()

        ser.Cerrar(cnn)
        ser.Cerrar(cnn2)
        End Try

        ' The returned object is the class field itself, and the next call calls Dispose on it
        ' before creating a new one.
        FlujoEfectivo = ds

    End Function
#End Region
End Class
