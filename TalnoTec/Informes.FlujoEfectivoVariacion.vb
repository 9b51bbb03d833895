' Builds an indirect-method cash flow report as a DataSet. It reloads a report template from XML
' and fills a Cabecera row with company, accountant and period data. It then walks each column of
' an adecuacion layout and each line in it, computing two figures per line (a current and a
' comparative period) from account balances, formulas or literal amounts. The first column adds
' Detalle rows and later columns fill those same rows by position, while helper tables accumulate
' grouped subtotals and row-wise sums for an optional totals column. In variation mode the layout
' runs twice with shifted periods, so the earlier run's totals sit beside the current ones. The
' DataSet, connections, readers and accumulator tables are class-level state shared with other
' members of Informes.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports TxtMoneda
Imports sentAdecuacion

Partial Public Class Informes
#Region "*****************************  FLUJO DE EFECTIVO - METODO INDIRECTO - VARIACIONES ***************************** "
    ''' <summary>
    ''' Three date ranges drive the figures. Period 1 gives each line's main value and period 2 its
    ''' comparative value. Period 3 is read only by 'Anterior' and 'Variacion' sublines and by the
    ''' first variation pass, which shifts every period one step back. The result is the class-level
    ''' DataSet with its Cabecera and Detalle tables filled.
    ''' </summary>
    Public Function FlujoEfectivoVariacion(ByVal Direccion As String, _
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
                                      Optional ByVal MonInforme As Int32 = 1, _
                                      Optional ByVal MonPrincipal As Int32 = 0, _
                                      Optional ByVal MonSecundaria As Int32 = 0, _
                                      Optional ByVal Redondeo As Integer = 0) As DataSet
        ' CuentaCompara holds the account of the most recently read subline, while CuentaComparar
        ' keeps the first account seen for the current line and is written into the row's account
        ' cell.
        Dim CuentaCompara As String
        Dim Titulo As Integer
        Dim NumResultado, DesResultado As String
        Dim c As Integer
        Dim Simb, Descripcion As String
        ' Total and Total2 are the values displayed for the current line in the two periods;
        ' TotalBalance and Total2Balance carry the balance subtotals that only closing rows show.
        Dim Total, Total2, TotalBalance, Total2Balance As Decimal
        Dim CuentaComparar As String
        ' Cerrar marks that the next printable line closes a "(" group; a ")" line or a literal
        ' "T" subline sets it. Cerrar2 does the same for a "[" group closed by "]". Each flag is
        ' cleared once its closing row has been written.
        Dim Cerrar As Boolean = False
        Dim Cerrar2 As Boolean = False
        Dim dr As DataRow
        Dim LineaVertical As Boolean = False
        ' Sumas(1) keeps the first totals-column sum and Sumas(2) the name of its column, so the
        ' second variation pass can write it back after Detalle is cleared; b records that they
        ' are already set.
        Dim Sumas(2) As String
        Dim b As Byte = 0

        ' The template's schema and data are reloaded from the XML file at Direccion and only
        ' Detalle is emptied, so Cabecera keeps whatever rows the file itself holds.
        ds.Dispose()
        ds = New DataSet
        ds.ReadXml(Direccion)
        ds.Tables("Detalle").Clear()

        ' Both connections are closed in the Finally block, whatever happens between here and the
        ' end.
        cnn = ser.Abrir
        cnn2 = ser.Abrir
        Try

        ' The new Cabecera row receives one adecuacion column description per column, starting at
        ' Campo11, and NumFila counts them; for example, three descriptions fill Campo11 to
        ' Campo13 and leave NumFila at 3. NumFila later decides how many Numero columns are
        ' computed.
        dr = ds.Tables("Cabecera").NewRow
        Dim ad As New Adecuacion
        dar = ad.DesColumnas(Codigo_De_Adecuacion)
        Dim Campo As String
        Dim i, f As Integer
        Dim NumFila As Integer = 0
        Dim NumCol As Integer = 11
        Dim Colum As String = "Campo"
        Dim ColumAct As String = "Campo"
        Do While dar.Read()
            Campo = dar("Descripcion")
            Colum = "Campo" & NumCol.ToString
            dr(Colum) = Campo
            NumCol = NumCol + 1
            NumFila = NumFila + 1
        Loop
        dar.Close()

        ' The header query joins the company, its parameter row and the chart of accounts entry
        ' named as the result account. That account's number and description are kept for
        ' "#RESULTADO" formula lines. EmpCodigo is a Long, so it enters the text as digits.
        Dim str As String = ""

        str = " SELECT " & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "                                " & vbCrLf & _
        " RTRIM(isnull(e.nomfantasia,        ''))       AS NOMFANTASIA," & vbTab & "        " & vbCrLf & _
        " RTRIM(isnull(e.nomcontribuyente,   '')) " & vbTab & vbTab & "AS NOMCONTRIBUYENTE," & vbTab & vbCrLf & _
        " RTRIM(isnull(e.ruccontribuyente,   '')) " & vbTab & vbTab & "AS RUCCONTRIBUYENTE, " & vbTab & vbCrLf & _
        " RTRIM(isnull(e.nomrepresentante,   '')) " & vbTab & vbTab & "AS NOMREPRESENTANTE, " & vbTab & vbCrLf & _
        " RTRIM(isnull(e.rucrepresentante,   ''))" & vbTab & vbTab & "AS RUCREPRESENTANTE, " & vbTab & vbCrLf & _
        " RTRIM(isnull(c.nomcontador,        '')) " & vbTab & vbTab & "AS NOMCONTADOR,    " & vbTab & "    " & vbCrLf & _
        " RTRIM(isnull(c.ruccontador,        '')) " & vbTab & vbTab & "AS RUCONTADOR,     " & vbTab & "    " & vbCrLf & _
        " RTRIM(isnull(c.formularionro,      '')) " & vbTab & vbTab & "AS FORMULARIONRO,   " & vbTab & vbCrLf & _
        " c.cuentaresultado " & vbTab & vbTab & vbTab & "        " & vbTab & "    AS RESULTADO,   " & vbTab & vbTab & vbCrLf & _
        " p.numplancuenta" & vbTab & vbTab & vbTab & vbTab & "                AS NUMRESULTADO,  " & vbTab & "    " & vbCrLf & _
        " rtrim(isnull(p.desplancuenta,      ''))    " & vbTab & "AS DESRESULTADO,  " & vbTab & "    " & vbCrLf & _
        " RTRIM(isnull(c.nroorden2,          ''))    " & vbTab & "AS NROORDEN," & vbTab & vbTab & "    " & vbCrLf & _
        " RTRIM(isnull(c.inicio," & vbTab & vbTab & "     ''))" & vbTab & "    AS INICIO," & vbTab & vbTab & "        " & vbCrLf & _
        " RTRIM(isnull(c.fin," & vbTab & vbTab & "         ''))       AS FIN   " & vbTab & vbTab & vbTab & "    " & vbCrLf & _
        " FROM empresa e, conparametro c, plancuentas p       " & vbTab & vbTab & vbTab & "        " & vbCrLf & _
        " WHERE e.codempresa =  c.codempresa               " & vbTab & vbTab & vbTab & vbTab & "        " & vbCrLf & _
        " AND p.codplancuenta = c.cuentaresultado        " & vbTab & vbTab & vbTab & vbTab & "        " & vbCrLf & _
        " AND e.codempresa = " & EmpCodigo & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "            "

        ' Errors in the header query are caught and ignored at both levels. If it fails or returns
        ' no row, the Cabecera row is never added and NumResultado/DesResultado stay unset, yet
        ' the detail is still built.
        Try
            cmd = New SqlClient.SqlCommand(str, cnn)
            cmd.CommandTimeout = 0
            dar = cmd.ExecuteReader
            Try
                Do While dar.Read
                    dr("Campo1") = dar("NOMFANTASIA")
                    dr("Campo2") = dar("NOMCONTRIBUYENTE")
                    dr("Campo3") = dar("RUCCONTRIBUYENTE")
                    dr("Campo4") = dar("NOMREPRESENTANTE")
                    dr("Campo5") = dar("NOMCONTADOR")
                    dr("Campo6") = dar("RUCONTADOR")
                    Dim Resultado As String = dar("RESULTADO")
                    NumResultado = dar("NUMRESULTADO")
                    DesResultado = dar("DESRESULTADO")
                    dr("Campo7") = Formulario_Numero
                    dr("Campo8") = Numero_De_Orden
                    dr("Campo9") = Nombre_Del_Formulario
                    ' INICIO and FIN from the parameter row are split into day, month and year,
                    ' and Numero7 and Numero8 get the years of Hasta1 and Hasta2 through implicit
                    ' string-to-Date conversion.
                    Dim fec As Date = dar("INICIO")
                    dr("Numero1") = fec.Day
                    dr("Numero2") = fec.Month
                    dr("Numero3") = fec.Year
                    fec = dar("FIN")
                    dr("Numero4") = fec.Day
                    dr("Numero5") = fec.Month
                    dr("Numero6") = fec.Year
                    fec = Hasta1
                    dr("Numero7") = fec.Year
                    fec = Hasta2
                    dr("Numero8") = fec.Year
                    ' A title size that Val reads as zero, including empty or non-numeric text,
                    ' falls back to 14.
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

        ' COLADECUACION is read from the layout's row 0; if several rows come back, the last one
        ' wins. A value of 1 adds one to NumFila, and a value above 1 later enables the totals
        ' column together with ConColumnaDeTotales.
        dar = ad.DetAdecuacion(Codigo_De_Adecuacion, 0)
        Dim ColAdecuacion As Integer
        Do While dar.Read()
            ColAdecuacion = dar("COLADECUACION")
        Loop
        dar.Close()
        If ColAdecuacion = 1 Then
            NumFila = NumFila + 1
        End If

        ' Variation mode saves the original periods, schedules two passes and lowers NumFila by
        ' one. Starting from N, pass 1 computes with N and pass 2 with N - 1, so pass 2's totals
        ' column lands one column left of pass 1's.
        Dim Desde1aa, Desde2aa, Desde3aa As String
        Dim Hasta1aa, Hasta2aa, Hasta3aa As String
        Dim Flujo As Integer
        If EsVariacion = True Then
            Desde1aa = Desde1 : Desde2aa = Desde2 : Desde3aa = Desde3
            Hasta1aa = Hasta1 : Hasta2aa = Hasta2 : Hasta3aa = Hasta3
            NumFila = NumFila - 1
            Flujo = 2
        Else
            Flujo = 1
        End If
        ' The column accumulator is reset once before the passes; pass 2 resets it again together
        ' with the other helper tables.
        MakeTableAcumularColumna()
        For f = 1 To Flujo 'Para el caso de FlujoVariacion

            ' Pass 1 shifts the periods back (1 takes 2's dates, 2 takes 3's, and 3 keeps its
            ' own), so its figures are the comparative ones that its totals column saves into the
            ' temp accumulator.
            If EsVariacion = True And f = 1 Then
                MakeTableAcumularColumnaTemp()
                Desde1 = Desde2aa : Hasta1 = Hasta2aa
                Desde2 = Desde3aa : Hasta2 = Hasta3aa
                Desde3 = Desde3aa : Hasta3 = Hasta3aa
                NumFila = NumFila + 1
            Else
                ' Pass 2 discards pass 1's detail: it rebuilds the helper tables, clears Detalle,
                ' restarts the row counter and restores the original periods.
                If EsVariacion = True Then
                    MakeTableAcumularColumna()
                    MakeTableAcumular()
                    MakeTable()
                    ds.Tables("Detalle").Clear()
                    c = 0
                    Desde1 = Desde1aa : Hasta1 = Hasta1aa
                    Desde2 = Desde2aa : Hasta2 = Hasta2aa
                    Desde3 = Desde3aa : Hasta3 = Hasta3aa
                    NumFila = NumFila - 1
                End If
            End If

            ' Numero11 up to Numero(NumFila + 9) hold the figures of adecuacion column i - 10, and
            ' the last value of i is reserved for the totals column.
            For i = 11 To NumFila + 10
                ' The ValorCuenta arrays are declared inside the loop, so they start fresh for
                ' each column. A line's position within the column (from 1) indexes them for
                ' "#LINEA" formulas, and positions above 15000 fall outside the arrays.
                Dim ValorCuenta(15000) As Decimal
                Dim ponCuentaVal As Long = 1
                Dim ValorCuenta2(15000) As Decimal
                Dim ponCuentaVal2 As Long = 1

                ' The first column rebuilds Detalle through MakeTable and appends rows; later
                ' columns restart c at 0 and overwrite those same rows by position.
                If i < NumFila + 10 Then
                    If i > 11 Then
                        c = 0
                    Else
                        MakeTable()
                    End If
                    Colum = "Numero" & i.ToString
                    '*****RESETEO DE TABLE ACUMULAR PORQUE CADA ARRAY SE JUNTA******
                    MakeTableAcumular()
                    '*****FIN RESETEO DE TABLE ACUMULAR******
                    dar = ad.DetAdecuacion(Codigo_De_Adecuacion, (i - 10))
                    ' Each layout line's own Simbolo decides its role in the report, while its
                    ' sublines from DetAdecuacion2 supply the accounts or formulas that produce
                    ' Valor1 and Valor2.
                    Do While dar.Read
                        Dim Linea As String = dar("Linea")
                        Dim CodAdecuacion As String = dar("CodAdecuacion")
                        Dim ColAdecuacion1 As String = dar("ColAdecuacion")
                        Dim Descripc As String = dar("Descripcion")
                        Dim Simbolo As String = dar("Simbolo")
                        dar2 = ad.DetAdecuacion2(Codigo_De_Adecuacion, Linea, ColAdecuacion1)
                        ' Both values start at zero for each line. Balance sublines add into them,
                        ' whereas formula and literal "T" sublines replace whatever earlier
                        ' sublines produced.
                        Dim Valor1, Valor2, ValorCero As Decimal
                        ValorCero = 0 : Valor1 = 0 : Valor2 = 0
                        CuentaComparar = ""
                        Dim SubLinea, CuentaNum, CodAdecuacion2, ColAdecuacion2, Cuenta, Saldo1, DescripcCuenta, AcumularFila As String
                        Do While dar2.Read()
                            AcumularFila = ""

                            SubLinea = dar2("SubLinea")
                            CuentaNum = dar2("Linea")
                            CodAdecuacion2 = dar2("CodAdecuacion")
                            ColAdecuacion2 = dar2("ColAdecuacion")
                            Cuenta = dar2("Cuenta")
                            CuentaCompara = Cuenta
                            ' Only the line's first subline sets CuentaComparar, because it is
                            ' reset to empty before each line's sublines are read.
                            If CuentaComparar = "" Then
                                CuentaComparar = CuentaCompara
                            End If

                            Saldo1 = dar2("Saldo")
                            DescripcCuenta = dar2("Descripcion")
                            Simb = dar2("Simbolo")

                            'COMIENZO RUTINA DE RESULTADO Y COMENTARIOS
                            If Simb.Trim() = "F" Then
                                Try
                                    ' Substring(0, 10) throws on descriptions shorter than ten
                                    ' characters, and the empty Catch lets such "F" sublines skip
                                    ' this check. A "#RESULTADO" subline takes CalculoResultado
                                    ' for periods 1 and 2 and is then rewritten as a "+ Actual"
                                    ' subline on the result account. Because of that rewrite, the
                                    ' balance block below also adds that account's Saldo for the
                                    ' same two periods.
                                    If DescripcCuenta.Substring(0, 10).ToUpper = "#RESULTADO" Then
                                        Valor1 = CalculoResultado(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, Tamano_Titulo)
                                        Valor2 = CalculoResultado(Direccion, EmpCodigo, EmpDescripcion, SucCodigo, SucDescripcion, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, Tamano_Titulo)
                                        Cuenta = NumResultado
                                        CuentaCompara = Cuenta
                                        If CuentaComparar = "0" Then
                                            CuentaComparar = CuentaCompara
                                        End If
                                        Saldo1 = "Actual"
                                        DescripcCuenta = DesResultado
                                        Simb = "+"
                                    End If
                                Catch
                                End Try

                                Dim y As Integer
                                ' Only "F" lines whose description starts with "#LINEA" are
                                ' parsed as a formula.
                                If DescripcCuenta.ToUpper.StartsWith("#LINEA") Then
                                    ' Characters after the six-letter "#LINEA" prefix, up to the
                                    ' first operator, form the referenced line number, and y stops
                                    ' at the operator. For "#LINEA3*2", ln_Variable is "3",
                                    ' ln_Operador is "*" and y is 7.
                                    Dim ln_Numero As String = ""
                                    Dim ln_Ultimali As String = ""
                                    Dim ln_Variable As String = ""
                                    Dim ln_Ultimalinea As String = ""
                                    Dim ln_Operador As String = ""
                                    ' When no operator is found, y ends past the last character
                                    ' and ln_Operador stays empty, so no case below matches and
                                    ' the values keep what earlier sublines gave.
                                    For y = 6 To DescripcCuenta.Length - 1
                                        If DescripcCuenta.Substring(y, 1) = "*" Then
                                            ln_Operador = "*"
                                            Exit For
                                        ElseIf DescripcCuenta.Substring(y, 1) = "%" Then
                                            ln_Operador = "%"
                                            Exit For
                                        ElseIf DescripcCuenta.Substring(y, 1) = "/" Then
                                            ln_Operador = "/"
                                            Exit For
                                        ElseIf DescripcCuenta.Substring(y, 1) = "+" Then
                                            ln_Operador = "+"
                                            Exit For
                                        ElseIf DescripcCuenta.Substring(y, 1) = "-" Then
                                            ln_Operador = "-"
                                            Exit For
                                        End If
                                        ln_Variable = ln_Variable & DescripcCuenta.Substring(y, 1)
                                    Next

                                    Try
                                        Dim ip As Integer
                                        For ip = y To DescripcCuenta.Length - 1
                                            If DescripcCuenta.Substring(ip, 6) = "#LINEA" Then
                                                ln_Ultimali = DescripcCuenta.Substring(ip, DescripcCuenta.Length - ip)
                                                ln_Ultimali = SoloNumeros(ln_Ultimali)
                                            End If
                                            ln_Ultimalinea = ln_Ultimalinea & DescripcCuenta.Substring(ip, 1)
                                        Next
                                    Catch ex As Exception
                                    End Try

                                    ln_Numero = DescripcCuenta.Substring(y, DescripcCuenta.Length - y)
                                    ln_Numero = SoloNumeros(ln_Numero)
                                    Select Case ln_Operador
                                        Case "*"
                                            Valor1 = ValorCuenta(ln_Variable) * ln_Numero
                                            Valor2 = ValorCuenta2(ln_Variable) * ln_Numero
                                        Case "%"
                                            Valor1 = ValorCuenta(ln_Variable) * ln_Numero / 100
                                            Valor2 = ValorCuenta2(ln_Variable) * ln_Numero / 100
                                        Case "/"
                                            Valor1 = ValorCuenta(ln_Variable) / ln_Numero
                                            Valor2 = ValorCuenta2(ln_Variable) / ln_Numero
                                        Case "+"
                                            Valor1 = ValorCuenta(ln_Variable) + ln_Numero
                                            Valor2 = ValorCuenta2(ln_Variable) + ln_Numero
                                        Case "-"
                                            Valor1 = ValorCuenta(ln_Variable) - ln_Numero
                                            Valor2 = ValorCuenta2(ln_Variable) - ln_Numero
                                    End Select
                                End If
                            End If
                            'FIN RUTINA DE RESULTADOS Y COMENTARIOS

                            If Simb.Trim() = "T" Then 'Para el caso de que la linea sea una Cuenta de Totalizar
                                ' A "T" subline gives a literal amount, taken from its description
                                ' through SoloNumeros, for both periods. It also sets Cerrar, so
                                ' the line's row is written in the closing layout.
                                Valor1 = SoloNumeros(DescripcCuenta)
                                Valor2 = SoloNumeros(DescripcCuenta)
                                Cerrar = True
                            End If

                            ' Saldo(...)(1) takes element 1 of Saldo's result. 'Anterior' reads
                            ' periods 2 and 3, 'Actual' periods 1 and 2, and 'Variacion' the
                            ' differences between them; any other Saldo text leaves the values
                            ' unchanged. The sign decides whether the amount is added or
                            ' subtracted.
                            If Simb.Trim() = "+" Or Simb.Trim() = "-" Then 'Para el caso de cuentas del Libro Diario EFectivo
                                If Saldo1 = "Anterior" Then
                                    If Simb.Trim() = "+" Then
                                        If LineaVertical = True Then
                                        Else
                                            Valor1 = Valor1 + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                            Valor2 = Valor2 + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                        End If
                                    ElseIf Simb.Trim() = "-" Then
                                        Valor1 = Valor1 - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                        Valor2 = Valor2 - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                    End If
                                End If

                                If Saldo1 = "Actual" Then
                                    If Simb.Trim() = "+" Then
                                        Valor1 = Valor1 + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                        Valor2 = Valor2 + Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                    ElseIf Simb.Trim() = "-" Then
                                        Valor1 = Valor1 - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                        Valor2 = Valor2 - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1)
                                    End If
                                End If

                                ' Variation example: balances of 500, 300 and 200 for periods 1 to
                                ' 3 on a "+" subline add 200 to Valor1 and 100 to Valor2, and a
                                ' "-" subline subtracts those same amounts.
                                If Saldo1 = "Variacion" Then
                                    If Simb.Trim() = "+" Then
                                        Valor1 = Valor1 + (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                        Valor2 = Valor2 + (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                    ElseIf Simb.Trim() = "-" Then
                                        Valor1 = Valor1 - (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde1, Hasta1, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                        Valor2 = Valor2 - (Saldo(Cuenta, EmpCodigo, SucCodigo, Desde2, Hasta2, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1) - Saldo(Cuenta, EmpCodigo, SucCodigo, Desde3, Hasta3, Activo, Pasivo, Patrimonio, Ingresos, Egresos, Resultados, 1, 1, Desde_Centro_De_Costos, Hasta_Centro_De_Costos, Desde_Sucursal, Hasta_Sucursal, FactorCambio, Redondeo)(1))
                                    Else

                                    End If
                                End If

                            End If
                        Loop
                        ' The subline reader is closed before the next layout line reuses dar2.
                        dar2.Close()

                        ' MakeDsTotalizar receives the line's values negated when the line's own
                        ' Simbolo is "-". This is separate from the negation of the displayed
                        ' Total further down.
                        If Simbolo.Trim() = "-" Then
                            MakeDsTotalizar(Valor1 * -1, Valor2 * -1)
                        Else
                            MakeDsTotalizar(Valor1, Valor2)
                        End If

                        ' The switch uses the line's own Simbolo, not the last subline's. "[" and
                        ' "(" open groups through helpers, while "]" and ")" only raise flags that
                        ' the next printable line consumes.
                        Select Case Simbolo.Trim()

                            Case "["
                                MakeDsAbrirAcumular()

                            Case "]"
                                Cerrar2 = True

                            Case "("
                                MakeDsAbrir()

                            Case ")"
                                Cerrar = True

                            ' A "T" line closes the pending "(" group. If the last subline was a
                            ' literal "T", its amount is shown directly; otherwise
                            ' MakeDsTotal/MakeDsTotal2 supply the group sums. The balance totals
                            ' are fed to MakeDsTotalizarAcumular before MakeDsCerrar, and without
                            ' a pending flag the line shows zeros.
                            Case "T"
                                Descripcion = Descripc
                                If Cerrar = True Then
                                    ' Simb carries over from the previous line when this line has
                                    ' no sublines, and it is Nothing only if no subline has been
                                    ' read yet in the run.
                                    If Simb = Nothing Then
                                        Simb = ""
                                    End If
                                    If Simb.Trim() = "T" Then
                                        Total = Valor1
                                        Total2 = Valor2
                                    Else
                                        Total = MakeDsTotal()
                                        Total2 = MakeDsTotal2()
                                    End If
                                    TotalBalance = MakeDsTotalBalance()
                                    Total2Balance = MakeDsTotal2Balance()
                                    MakeDsTotalizarAcumular(TotalBalance, Total2Balance)
                                    MakeDsCerrar()
                                Else
                                    Total = 0 : Total2 = 0 : TotalBalance = 0 : Total2Balance = 0

                                End If

                                ' A pending "[" group takes both its displayed and balance totals
                                ' from the accumulating sums, then passes them forward again
                                ' through MakeDsTotalizarAcumular after closing.
                                If Cerrar2 = True Then
                                    Total = MakeDsTotalAcumular()
                                    Total2 = MakeDsTotal2Acumular()
                                    TotalBalance = MakeDsTotalAcumular()
                                    Total2Balance = MakeDsTotal2Acumular()
                                    MakeDsCerrarAcumular()
                                    MakeDsTotalizarAcumular(TotalBalance, Total2Balance)

                                End If
                                Titulo = 1

                            ' "E" lines become spacer rows showing "." with zero amounts.
                            Case "E"
                                Descripcion = "."
                                Total = 0 : Total2 = 0 : TotalBalance = 0 : Total2Balance = 0
                                CuentaComparar = ""
                                Titulo = 0

                            ' "F" lines feed the balance totalizer and show their computed values
                            ' as they are.
                            Case "F"
                                MakeDsTotalizarBalance(Valor1, Valor2)
                                Descripcion = Descripc
                                Total = Valor1
                                Total2 = Valor2
                                Titulo = 0

                            Case "+"
                                Descripcion = Descripc
                                Total = Valor1
                                Total2 = Valor2
                                CuentaComparar = ""
                                Titulo = 0

                            ' "-" lines display the negated sum; sublines totalling 80 show -80.
                            Case "-"
                                CuentaComparar = ""
                                Descripcion = Descripc
                                Total = Valor1 * -1
                                Total2 = Valor2 * -1
                                Titulo = 0

                        End Select

                        ' Every line stores its Total here, bracket lines included, so "#LINEA"
                        ' positions count bracket lines too, and a bracket line stores whatever
                        ' Total the previous line left.
                        ValorCuenta(ponCuentaVal) = Total
                        ValorCuenta2(ponCuentaVal2) = Total2
                        ponCuentaVal = ponCuentaVal + 1
                        ponCuentaVal2 = ponCuentaVal2 + 1

                        ' Bracket lines produce no Detalle row.
                        If Simbolo.Trim <> "(" And Simbolo.Trim <> ")" And Simbolo.Trim <> "[" And Simbolo.Trim <> "]" Then
                            dr = ds.Tables("Detalle").NewRow()
                            ' Ordinary rows use Campo1, Campo3, Numero1 and Numero2. Closing rows
                            ' use Campo2, Campo4 and Numero3 to Numero6. Both layouts write Campo5
                            ' and the current column.
                            If Cerrar = False And Cerrar2 = False Then
                                dr("Campo1") = Descripcion
                                dr("Campo5") = Descripcion
                                dr("Campo3") = CuentaComparar
                                dr("Numero1") = Total
                                dr(Colum) = Total
                                dr("Numero2") = Total2
                            End If
                            Dim Accion2 As Boolean = False

                            If Cerrar = True Then
                                dr("Campo5") = Descripcion
                                dr("Campo2") = Descripcion
                                dr("Campo4") = CuentaComparar
                                dr("Numero3") = Total
                                dr(Colum) = Total
                                dr("Numero4") = Total2
                                dr("Numero5") = TotalBalance
                                dr("Numero6") = Total2Balance
                                Cerrar = False
                                If Simbolo.Trim() = "T" Then
                                    Accion2 = True
                                End If
                            End If

                            If Cerrar2 = True Then
                                dr("Campo5") = Descripcion
                                dr("Campo2") = Descripcion
                                dr("Campo4") = CuentaComparar
                                dr("Numero3") = Total
                                dr(Colum) = Total
                                dr("Numero4") = Total2
                                dr("Numero5") = TotalBalance
                                dr("Numero6") = Total2Balance
                                Cerrar2 = False
                            End If

                            ' Numero9 flags rows whose last subline account is "1" or "2", and
                            ' Numero10 marks total lines through Titulo.
                            If CuentaCompara = "1" Or CuentaCompara = "2" Then
                                dr("Numero9") = 1
                            End If
                            dr("Numero10") = Titulo
                            ' Only the first column appends rows, each with a matching accumulator
                            ' row. Later columns write into row c, so every column must yield the
                            ' same sequence of printable lines, or values land on the wrong rows
                            ' or c runs past the end. "T" lines pass 0 to the column accumulator
                            ' and other lines pass their Total.
                            If i = 11 Then
                                ds.Tables("Detalle").Rows.Add(dr)
                                MakeDsAcumularColumna()
                                If Simbolo.Trim() = "T" Then
                                    MakeDsAcumularColumnaTotalizar(0, 0, c)
                                Else
                                    MakeDsAcumularColumnaTotalizar(Total, Total, c)
                                End If
                                c = c + 1
                            Else
                                ds.Tables("Detalle").Rows(c).Item(Colum) = dr(Colum)
                                If Simbolo.Trim() = "T" Then
                                    MakeDsAcumularColumnaTotalizar(0, 0, c)
                                Else
                                    MakeDsAcumularColumnaTotalizar(Total, Total, c)
                                End If
                                c = c + 1
                            End If
                        End If
                    Loop
                    dar.Close()
                Else
                    ' The totals column is filled only when COLADECUACION is above 1 and
                    ' ConColumnaDeTotales is set.
                    Dim TotAcumulado As Decimal = 0
                    Dim Sumaatras As String
                    If ColAdecuacion > 1 And ConColumnaDeTotales = True Then
                        Colum = "Numero" & i.ToString
                        ' Each accumulated row value is copied into the totals column, and
                        ' TotAcumulado sums every row except the last.
                        For c = 0 To AcumularColumna.Rows.Count - 1
                            ' In pass 2, pass 1's saved totals are written one column to the right
                            ' of the current totals column.
                            If EsVariacion = True And f = 2 Then
                                ColumAct = "Numero" & Convert.ToString(i + 1)
                                ds.Tables("Detalle").Rows(c).Item(ColumAct) = AcumularColumnaTemp.Rows(c).Item(1)
                            End If
                            If c <> AcumularColumna.Rows.Count - 1 Then
                                TotAcumulado = TotAcumulado + AcumularColumna.Rows(c).Item(1)
                            End If
                            ds.Tables("Detalle").Rows(c).Item(Colum) = AcumularColumna.Rows(c).Item(1)
                            ' In pass 1, each accumulated value is also stored in the temp
                            ' accumulator so pass 2 can place it.
                            If EsVariacion = True And f = 1 Then
                                MakeDsAcumularColumnaTemp()
                                MakeDsAcumularColumnaTotalizarTemp(AcumularColumna.Rows(c).Item(1), AcumularColumna.Rows(c).Item(1), c)
                            End If
                        Next
                        Sumaatras = "Numero" & Convert.ToString(i)
                        ' With five accumulator rows, TotAcumulado sums rows 0 to 3 and is written
                        ' into row 3 (Count - 2). The first time, that sum and its column are
                        ' remembered; in pass 2 the remembered sum is written back into its own
                        ' column in the same row, because clearing Detalle erased it.
                        If b = 0 Then
                            Sumas(1) = TotAcumulado
                            Sumas(2) = "Numero" & Convert.ToString(i)
                            b = 1
                        Else
                            ds.Tables("Detalle").Rows(AcumularColumna.Rows.Count - 2).Item(Sumas(2)) = Sumas(1)
                        End If
                        ds.Tables("Detalle").Rows(AcumularColumna.Rows.Count - 2).Item(Sumaatras) = TotAcumulado
                    End If
                End If
            Next
        Next

        ' cnnPer is not opened in this method and is released only when it reports a database.
        ' Since this sits inside the Try rather than the Finally, it is skipped when an exception
        ' escapes.
        If cnnPer.Database <> "" Then
            ser.Cerrar(cnnPer)
            cnnPer.Close()
        End If

        Finally
        ' Both connections are closed and handed to ser.Cerrar even when an exception escapes the
        ' loops.
        cnn.Close()
        cnn2.Close()
        ser.Cerrar(cnn)
        ser.Cerrar(cnn2)
        End Try

        ' The returned DataSet is the class-level field, which the next call to this method
        ' disposes and replaces.
        Return ds
    End Function
#End Region



End Class
