' Windows form that loads a company's sales rows for a date range, shows their totals and writes
' them to a tab-separated text file. Pressing cmdCargar fills the shared DataTable dt through
' Exportacion and fills the TxtMoneda summary boxes. Exportar then reads dt row by row and takes
' the header total from TxtMoneda9, so a load must come before an export. The enabled state of the
' buttons enforces the order load, choose folder, export, clear, and limpiar puts the form back at
' the start.
Namespace Contabilidad

Public Class Hechauka221_JALVORIA
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region


#Region "Declaraciones"
    ''' <summary>
    ''' temp1 to temp28 hold the current row's field text while Exportar builds a line. temp26 and
    ''' temp27 still hold the last row's values after the loop, and the consolidated lines written
    ''' after it reuse them.
    ''' </summary>
    Dim temp1 As String
    Dim temp2 As String
    Dim temp3 As String
    Dim temp4 As String
    Dim temp5 As String
    Dim temp6 As String
    Dim temp7 As String
    Dim temp8 As String
    Dim temp9 As String
    Dim temp10 As String
    Dim temp11 As String
    Dim temp12 As String
    Dim temp13 As String
    Dim temp14 As String
    Dim temp15 As String
    Dim temp16 As String
    Dim temp17 As String
    Dim temp18 As String
    Dim temp19 As String
    Dim temp20 As String
    Dim temp21 As String
    Dim temp22 As String
    Dim temp23 As String
    Dim temp24 As String
    Dim temp25 As String
    Dim temp26 As String
    Dim temp27 As String
    Dim temp28 As String
    ''' <summary>
    ''' Shared between cmdCargar_Click_1, which replaces it with each load, and Exportar, which
    ''' reads it. Rows with TIPO 1 are headers and all other rows are details.
    ''' </summary>
    Dim dt As New DataTable
    ''' <summary>
    ''' Set from the radio buttons on each load: 1 when RadioButton1 is checked, otherwise 2. It is
    ''' passed to CargarLibroVentas221Zendenor.
    ''' </summary>
    Private TipoReporte As Long
    Dim Exportacion As New SentHechauka.Hechauka2
    Dim Direccion As String
    Dim Funcion As New Funcion.Funcion
    ''' <summary>
    ''' Counts the rows Exportar has processed. It drives the percentage label, and the error
    ''' message shows it so the row that failed can be located.
    ''' </summary>
    Dim Cont As Long
#End Region

#Region "Exportar"
    ''' <summary>
    ''' Closes the form when the typed character is Esc (code 27).
    ''' </summary>
    Private Sub Salir(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 27 Then
            Close()
        End If
    End Sub
    ''' <summary>
    ''' Writes dt to Ventas_&lt;year+month&gt;_&lt;value from Funcion.Descripcion_Tabla&gt;.txt in
    ''' the chosen folder. Header rows become 14-field lines and normal detail rows become 16-field
    ''' lines. Summary-document rows are not written one by one: they are added into two groups of
    ''' totals, each written as a single consolidated line after all rows. The outer Try reports a
    ''' bad path or an open failure, and the inner Try reports failures while writing rows.
    ''' </summary>
    Private Sub Exportar()

        ' The backslash test keeps the path from getting a doubled separator when the folder text
        ' already ends in one.
        If Strings.Right(TextBox3.Text.Trim, 1) = "\" Then
            Direccion = TextBox3.Text.Trim & "Ventas_" & FechaExportacion() & "_" & Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA = " & EmpCodigo & "----", "LANNONEX", EmpCodigo) & ".txt"
        Else
            Direccion = TextBox3.Text.Trim & "\Ventas_" & FechaExportacion() & "_" & Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA = " & EmpCodigo & "----", "LANNONEX", EmpCodigo) & ".txt"
        End If

        Dim EmisionesPOS, AgenteDip As Integer
        Dim TotVentaExenta, TotTotalVentas, TotIva10, TotGrav5, TotIva5, TotImporteExenta, TotTotalVentas2 As Decimal
        Dim TipoTransaccion As String
        Dim TmpMontoTotal2 As Decimal
        Try
            ' Uses file number 1, so the PrintLine and FileClose calls in this method and in both
            ' catch blocks must use that same number.
            FileOpen(1, Direccion, OpenMode.Output, OpenAccess.Write)

            Label3.Text = "0"
            Label3.Visible = True
            ' The bar's Maximum equals the row count and each row adds one step, so the bar is
            ' full after the last row.
            ProgressBar1.Maximum = dt.Rows.Count
            ProgressBar1.Visible = True
            ProgressBar1.Minimum = 0
            ProgressBar1.Step = 1
            ProgressBar1.BackColor = System.Drawing.Color.Yellow
            Cont = 0
            EmisionesPOS = 0
            AgenteDip = 0
            DataGrid1.DataSource = dt
            Me.Cursor = Cursors.WaitCursor

            Try
                Dim I As Long
                If dt.Rows.Count > 0 Then
                    For I = 0 To dt.Rows.Count - 1
                        ProgressBar1.PerformStep()
                        ' The percentage uses Cont before it is incremented further down. With 4
                        ' rows the label shows 0%, 25%, 50% and 75%, never 100%. The dt.Rows.Count
                        ' > 0 test above keeps the loop, and this division by Maximum, from
                        ' running when dt is empty.
                        Label3.Text = CStr(Math.Round((CDbl(((Cont) * 100)) / CDbl(ProgressBar1.Maximum)), 0)) & "%"
                        Label3.Refresh()
                        temp1 = dt.Rows(I).Item("TIPO")
                        temp2 = dt.Rows(I).Item("PERIODO")
                        temp3 = dt.Rows(I).Item("TIPOREPORTE")
                        temp4 = dt.Rows(I).Item("TIPOINFORMACION")
                        temp5 = dt.Rows(I).Item("CODIGOFORMULARIO")
                        temp6 = dt.Rows(I).Item("RUC")
                        ' The RUC loses its hyphens. Here and in the name and representative
                        ' fields, a single quote becomes character code 180 and a double quote
                        ' becomes two of them.
                        temp6 = temp6.Replace("-", "")
                        temp6 = temp6.Replace("'", Chr(180))
                        temp6 = temp6.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        temp7 = dt.Rows(I).Item("DIGITOVERIFICADOR")
                        temp7 = temp7.Replace("'", Chr(180))
                        temp7 = temp7.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        temp8 = dt.Rows(I).Item("NOMBRE")
                        temp8 = temp8.Replace("'", Chr(180))
                        temp8 = temp8.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        temp9 = dt.Rows(I).Item("RUCREPRESENTANTELEGAL")
                        temp9 = temp9.Replace("'", Chr(180))
                        temp9 = temp9.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        temp10 = dt.Rows(I).Item("DIGITOVERIFICADORLEGAL")
                        temp10 = temp10.Replace("'", Chr(180))
                        temp10 = temp10.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        temp11 = dt.Rows(I).Item("NOMBREREPRESENTANTELEGAL")
                        temp11 = temp11.Replace("'", Chr(180))
                        temp11 = temp11.Replace(CStr(Chr(34)), Chr(180) & Chr(180))
                        ' With option "1" the record count is the table's row count minus
                        ' CANTIDADREGISTROS. With option "2" it is the column's value.
                        ' cmdCargar_Click_1 uses the same rule for TxtMoneda1.
                        If OPCIONHECHAUKA = "1" Then
                            temp12 = dt.Rows.Count - CDec(dt.Rows(I).Item("CANTIDADREGISTROS"))
                        ElseIf OPCIONHECHAUKA = "2" Then
                            temp12 = dt.Rows(I).Item("CANTIDADREGISTROS")
                        End If
                        temp13 = dt.Rows(I).Item("MONTOTOTAL")
                        temp23 = dt.Rows(I).Item("TIPOTRANSACCION")
                        temp14 = dt.Rows(I).Item("TIPODOCUMENTO")
                        temp15 = dt.Rows(I).Item("NUMVENTA")
                        ' For TIPO 2 rows, a sale number shorter than 7 characters is left-padded
                        ' with zeros to 7 and prefixed with "001-001-". For example, "123" becomes
                        ' "001-001-0000123". Numbers of 7 or more characters are left as they are.
                        If dt.Rows(I).Item("TIPO") = 2 Then
                            Dim V As String
                            Dim Cant As Long
                            Dim Cant2 As Integer
                            V = temp15.Trim
                            Cant = Len(V)
                            If 7 > Cant Then
                                Cant2 = 7 - Cant
                                V = New String("0"c, Cant2) & V
                                temp15 = "001-001-" & V
                            End If
                        End If
                        temp16 = dt.Rows(I).Item("FECHAVENTA")
                        temp17 = dt.Rows(I).Item("TOTALVENTA10")
                        temp18 = dt.Rows(I).Item("TOTALIVA10")
                        temp19 = dt.Rows(I).Item("TOTALVENTA5")
                        temp20 = dt.Rows(I).Item("TOTALIVA5")
                        temp21 = dt.Rows(I).Item("IMPORTEEXENTA")
                        temp24 = dt.Rows(I).Item("CONDICIONVENTA")
                        ' Row total = exempt + taxed 10 + taxed 5 + VAT 5 + VAT 10. For example,
                        ' 100 + 1000 + 500 + 25 + 100 gives 1725.
                        temp22 = CStr(CDec(temp21) + CDec(temp17) + CDec(temp19) + CDec(temp20) + CDec(temp18))
                        ' The header total written to the file is not this row's MONTOTOTAL. It is
                        ' the adjusted total that cmdCargar_Click_1 placed in TxtMoneda9, which is
                        ' the sum of the detail amounts.
                        temp13 = TxtMoneda9.Text
                        temp25 = "2"
                        temp26 = dt.Rows(I).Item("CONDICION")
                        temp27 = dt.Rows(I).Item("CANTCUOTAS")
                        temp28 = dt.Rows(I).Item("NROTIMBRADO")
                        Cont = Cont + 1
                        If Val(dt.Rows(I).Item("TIPO")) = 1 Then
                            'Imprimir cabecera
                            If OPCIONHECHAUKA = "1" AndAlso dt.Rows(I).Item("HAYEXENTOS") > 0 Then temp12 = Val(temp12) + 1
                            ' A header row (TIPO 1) is written with 14 tab-separated fields. The
                            ' last field is the constant in temp25, and with option "1" the count
                            ' is first raised by one when HAYEXENTOS is above 0.
                            PrintLine(1, temp1.Trim & vbTab & temp2.Trim & vbTab & temp3.Trim & vbTab & temp4.Trim & vbTab & _
                                                temp5.Trim & vbTab & _
                                                temp6.Trim & vbTab & temp7.Trim & vbTab & temp8.Trim & vbTab & temp9.Trim & vbTab & _
                                                temp10.Trim & vbTab & temp11.Trim & vbTab & _
                                                temp12.Trim & vbTab & temp13.Trim & vbTab & temp25.Trim)
                        Else
                            'Imprimir detalle
                            'Verifica que no sea Resumen de Ventas.
                            If temp14.Trim <> "0" Then  'Detalle Ventas Normales
                                ' 16 fields: type, RUC, check digit, name, document type, sale
                                ' number, date, the five amounts, the row total, condition,
                                ' instalment count and NROTIMBRADO.
                                PrintLine(1, temp1.Trim & vbTab & _
                                                    temp6.Trim & vbTab & temp7.Trim & vbTab & temp8.Trim & vbTab & temp14.Trim & vbTab & _
                                                    temp15.Trim & vbTab & temp16.Trim & vbTab & temp17.Trim & vbTab & temp18.Trim & vbTab & temp19.Trim & vbTab & _
                                                    temp20.Trim & vbTab & temp21.Trim & vbTab & temp22 & vbTab & temp26.Trim & vbTab & temp27.Trim & vbTab & temp28.Trim)
                            Else    'Detalle Ventas Resumidas
                                ' Rows with document type "0" are not printed. Rows whose RUC
                                ' equals this constant add only their exempt amount and row total
                                ' to the diplomatic totals. All other such rows add every amount
                                ' to the POS totals, and each group sets its flag so its line is
                                ' written after the loop.
                                If temp6 = "77777701" Then  'Agentes Diplomaticos
                                    AgenteDip = 1
                                    TipoTransaccion = temp23
                                    TotVentaExenta += CDec(temp21)
                                    TmpMontoTotal2 += CDec(temp22)
                                Else    'POS Emision
                                    EmisionesPOS = 1
                                    TipoTransaccion = temp23
                                    TotTotalVentas += CDec(temp17)
                                    TotIva10 += CDec(temp18)
                                    TotGrav5 += CDec(temp19)
                                    TotIva5 += CDec(temp20)
                                    TotImporteExenta += CDec(temp21)
                                    TotTotalVentas2 += CDec(temp22)
                                End If
                            End If
                        End If
                    Next
                End If
                'El registro Ventas a Agentes Diplomáticos se escribe al final
                If EmisionesPOS = 1 Then   'Ventas POS Emision
                    ' Written after the loop, so the consolidated lines come after every detail
                    ' line, with the POS line before the diplomatic one. The date field is the
                    ' "to" date from TextBox2, and the last field is empty.
                    PrintLine(1, "2" & vbTab & "44444401" & vbTab & "7" & vbTab & "Importes Consolidados" & vbTab & "0" & vbTab & "0" & vbTab & TextBox2.Text.Trim & vbTab & _
                    TotTotalVentas & vbTab & TotIva10 & vbTab & TotGrav5 & vbTab & TotIva5 & vbTab & _
                    TotImporteExenta & vbTab & TotTotalVentas2 & vbTab & temp26.Trim & vbTab & temp27.Trim & _
                    vbTab & "")
                End If
                If AgenteDip = 1 Then  'Ventas Agentes Diplomáticos
                    ' Only the exempt and total amounts carry values here; the taxed and VAT
                    ' fields are written as "0".
                    PrintLine(1, "2" & vbTab & "77777701" & vbTab & "0" & vbTab & "Ventas a Agentes Diplomáticos" & vbTab & "0" & vbTab & "0" & vbTab & TextBox2.Text.Trim & vbTab & _
                     "0" & vbTab & "0" & vbTab & "0" & vbTab & "0" & vbTab & _
                     TotVentaExenta & vbTab & TmpMontoTotal2 & vbTab & temp26.Trim & vbTab & temp27.Trim & _
                     vbTab & "")
                End If
                ' The file is closed before the success message, so the output is complete once
                ' the message appears.
                FileClose(1)
                Me.Cursor = Cursors.Default
                Dim j As Long
                For j = 0 To 500000
                Next
                Label3.Visible = False
                ProgressBar1.Visible = False
                ' With more than one row the message shows the count from TxtMoneda1; with one row
                ' or none it shows a fixed single-record text.
                If dt.Rows.Count > 1 Then
                    If Cont = dt.Rows.Count Then
                        Mensaje("Se han exportado los " & TxtMoneda1.Text.Trim & " Registros cargados ", 50000)
                    ElseIf Cont < dt.Rows.Count Then
                        Mensaje("Se ha exportado solamente  " & Cont & " de los " & dt.Rows.Count & " registros cargados ", 50000)
                    End If
                Else
                    Mensaje("Se ha exportado el registro cargado", 50000)
                End If
                ' After a successful export only Limpiar stays usable, so a new load has to start
                ' from a cleared form.
                cmdExportar.Enabled = False
                cmdLimpiar.Enabled = True
            Catch ex As Exception
                MsgBox("Error.." & Chr(13) & "Ha ocurrido un error durante la exportación...", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Exportar")
                ' Shows the full exception together with Cont, the number of rows processed before
                ' the failure.
                MsgBox(ex.ToString & " " & Cont.ToString)
                ' Releases file number 1 so a later export can open it again.
                FileClose(1)
                TextBox3.Focus()
                Me.Cursor = Cursors.Default
                ProgressBar1.Visible = False
                Label3.Visible = False
            End Try
        Catch ex As Exception
            ' Reached when FileOpen or the progress setup throws before the inner Try starts, for
            ' example when the folder cannot be written to.
            MsgBox("Error.." & Chr(13) & "Dirección de exportación no válida...", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Exportar")
            FileClose(1)
            TextBox3.Focus()
            Me.Cursor = Cursors.Default
            ProgressBar1.Visible = False
            Label3.Visible = False
        End Try

    End Sub
    ''' <summary>
    ''' A message of "0" shows nothing. Any other text appears in WinPopup1, which shows itself and
    ''' hides itself, with intervalo passed as the auto-hide speed.
    ''' </summary>
    Public Sub Mensaje(ByVal mensaje_desplegar As String, ByVal intervalo As Integer)
        If mensaje_desplegar = "0" Then Exit Sub
        WinPopup1.WinPopupTitulo = "Hechauka"
        WinPopup1.WinPopupMensaje = mensaje_desplegar
        WinPopup1.WinPopupAutoHide = True
        WinPopup1.WinPopupGosthSpeed = 25
        WinPopup1.WinPopupAutoHideSpeed = intervalo
        WinPopup1.WinPopupAutoShow = True
        WinPopup1.WinPopupGosth = True
    End Sub
    ''' <summary>
    ''' Reads fixed positions of the short date string, which assumes a day/month/year layout with
    ''' two-digit day and month. Characters 4-5 give the month and characters 7 onward give the
    ''' year. The result is year followed by month, e.g. "2024" and "03" give "202403".
    ''' </summary>
    Public Function FechaExportacion()
        Dim Dia As String = Mid(Now.ToShortDateString, 1, 2)
        Dim Mes As String = Mid(Now.ToShortDateString, 4, 2)
        Dim Ano As String = Mid(Now.ToShortDateString, 7)
        Return Ano & Mes
    End Function
#End Region

#Region "Limpiar"
    ''' <summary>
    ''' On load the form is reset first, then the labels and tooltips are set, and the progress bar
    ''' is hidden until an export runs.
    ''' </summary>
    Private Sub _Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        limpiar()
        Texto()
        ProgressBar1.Visible = False
    End Sub
    ''' <summary>
    ''' Restores the starting state: the fields are empty, the summary boxes are read-only, only
    ''' Cargar is enabled, and RadioButton1 is checked, so the next load uses TipoReporte 1 unless
    ''' the user changes it.
    ''' </summary>
    Private Sub limpiar()
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        Label3.Text = ""
        TxtMoneda1.Text = ""
        TxtMoneda2.Text = ""
        TxtMoneda3.Text = ""
        TxtMoneda4.Text = ""
        TxtMoneda5.Text = ""
        TxtMoneda6.Text = ""
        TxtMoneda7.Text = ""
        TxtMoneda8.Text = ""
        TxtMoneda9.Text = ""
        TxtMoneda1.ReadOnly = True
        TxtMoneda2.ReadOnly = True
        TxtMoneda3.ReadOnly = True
        TxtMoneda4.ReadOnly = True
        TxtMoneda5.ReadOnly = True
        TxtMoneda6.ReadOnly = True
        TxtMoneda7.ReadOnly = True
        TxtMoneda8.ReadOnly = True
        cmdExportar.Enabled = False
        cmdCargar.Enabled = True
        TextBox3.Enabled = False
        cmdDirección.Enabled = False
        cmdLimpiar.Enabled = False
        RadioButton1.Checked = True
        TextBox1.Focus()
    End Sub
#End Region

#Region "Etiquetas"
    Private Sub Texto()
        Label1.Text = "Desde Fecha"
        Label2.Text = "Hasta Fecha"
        Label4.Text = "Dirección"
        Label6.Text = "Empresa : " & EmpDescripcion
        cmdDirección.Text = "..."
        cmdCargar.Text = "&Cargar"
        cmdExportar.Text = "&Exportar"
        cmdLimpiar.Text = "&Limpiar"

        Tool.SetToolTip(cmdCargar, "Carga los registros")
        Tool.SetToolTip(cmdExportar, "Exporta los registros")
        Tool.SetToolTip(cmdLimpiar, "Limpia los criterios")
        Tool.SetToolTip(cmdSalir, "Abandona la Pantalla")
        Tool.SetToolTip(cmdDirección, "Busca la Dirección para Exportar")
    End Sub
#End Region

#Region "Controles"
    ''' <summary>
    ''' Allows only digits, '*', '/', Enter, space and backspace. Any other key is swallowed by
    ''' setting KeyAscii to 0 and marking it handled.
    ''' </summary>
    Private Sub TextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Letras As Object : Letras = "0123456789*/" & vbCr & " " & Chr(8)
        Dim Ctrl As Object
        Ctrl = Chr(9)
        If InStr(Letras, e.KeyChar) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            TextBox2.Focus()
        End If
        If KeyAscii <> 8 Then
            ' When the trimmed text is 2 or 5 characters long, a '/' is appended before the typed
            ' character is added, so typing 1,2,0 gives "12/0". Backspace is excluded so a slash
            ' can be deleted.
            If TextBox1.Text.Trim.Length = 2 Or TextBox1.Text.Trim.Length = 5 Then
                TextBox1.AppendText("/")
            End If
        End If
        ' '*' replaces the text with today's short date and is not added to the field itself.
        If KeyAscii = 42 Then   ' Ingreso de Fecha Actual
            TextBox1.Text = Now.ToShortDateString
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Same rules as the "from" date field. Enter moves focus to Cargar instead of to the next
    ''' field.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Letras As Object : Letras = "0123456789*/" & vbCr & " " & Chr(8)
        If InStr(Letras, e.KeyChar) = 0 Then
            KeyAscii = 0
        End If
        If KeyAscii = 13 Then
            cmdCargar.Focus()
        End If
        If KeyAscii <> 8 Then
            If TextBox2.Text.Trim.Length = 2 Or TextBox2.Text.Trim.Length = 5 Then
                TextBox2.AppendText("/")
            End If
        End If
        If KeyAscii = 42 Then   ' Ingreso de Fecha Actual
            TextBox2.Text = Now.ToShortDateString
            e.Handled = True
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                TextBox1.Focus()
            Case System.Windows.Forms.Keys.Down
                cmdCargar.Focus()
        End Select
    End Sub
    ''' <summary>
    ''' Both arrow keys go to TextBox2, because the field has only one neighbour in the date pair.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Up
                TextBox2.Focus()
            Case System.Windows.Forms.Keys.Down
                TextBox2.Focus()
        End Select
    End Sub
    Private Sub cmdDirección_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdDirección.Click
        BuscarDireccion()
    End Sub
    ''' <summary>
    ''' Opens the folder dialog starting at My Computer. On cancel the previous path is kept, and a
    ''' message appears only if no path is set at all.
    ''' </summary>
    Private Sub BuscarDireccion()
        dlExportar.Description = "Exportar a: "
        dlExportar.RootFolder = Environment.SpecialFolder.MyComputer
        dlExportar.ShowNewFolderButton = True
        If dlExportar.ShowDialog = DialogResult.OK Then
            TextBox3.Text = dlExportar.SelectedPath
        End If
        If TextBox3.Text = "" Then
            Mensaje("No ha Seleccionado directorio para exportar", 5000)
        End If
    End Sub
    Private Sub cmdlimpiar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        limpiar()
    End Sub
    ''' <summary>
    ''' Enter moves to Exportar. Only a code-0 character is suppressed, so any path can be typed.
    ''' </summary>
    Private Sub TextBox3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        If KeyAscii = 13 Then
            cmdExportar.Focus()
        End If
        If KeyAscii = 0 Then e.Handled = True
    End Sub
    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' F9 opens the same folder dialog as the "..." button.
        If e.KeyCode = Keys.F9 Then
            BuscarDireccion()
        End If
    End Sub
    ''' <summary>
    ''' An empty field is left for cmdCargar_Click_1 to report. A non-date text returns focus and
    ''' shows a message. A valid date is rewritten through CDate into the standard short date
    ''' format.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If TextBox1.Text.Trim.Length > 0 Then
            If IsDate(TextBox1.Text) = False Then
                TextBox1.Focus()
                Mensaje("Fecha no válida...", 5000)
            Else
                TextBox1.Text = CDate(TextBox1.Text)
            End If
        End If
    End Sub
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If TextBox2.Text.Trim.Length > 0 Then
            If IsDate(TextBox2.Text) = False Then
                TextBox2.Focus()
                Mensaje("Fecha no válida...", 5000)
            Else
                TextBox2.Text = CDate(TextBox2.Text)
            End If
        End If
    End Sub
    'salir
    Private Sub cmdSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub
    Private Sub cmdSalir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.MouseLeave
        cmdSalir.ForeColor = Color.Black
    End Sub
    Private Sub cmdSalir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSalir.MouseMove
        cmdSalir.ForeColor = Color.LightSeaGreen
    End Sub
#End Region

#Region "cmdCargar"
    ''' <summary>
    ''' First checks that both dates are present and then that both parse, reporting the first
    ''' problem found. Only then does it fetch rows and build the on-screen summary that Exportar
    ''' relies on.
    ''' </summary>
    Private Sub cmdCargar_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCargar.Click
        If TextBox1.Text.Trim.Length = 0 Then
            TextBox1.Focus()
            Mensaje("Ingrese la Fecha Desde", 5000)
        ElseIf TextBox2.Text.Trim.Length = 0 Then
            TextBox2.Focus()
            Mensaje("Ingrese la Fecha Hasta", 5000)
        Else
            If Not IsDate(TextBox1.Text.Trim) Then
                Mensaje("Fecha Desde no Válida...", 5000)
                TextBox1.Focus()
            ElseIf Not IsDate(TextBox2.Text.Trim) Then
                Mensaje("Fecha Hasta no Válida...", 5000)
                TextBox2.Focus()
            Else
                If RadioButton1.Checked = True Then
                    TipoReporte = 1
                Else
                    TipoReporte = 2
                End If
                Dim Monto1, Monto2 As String '(cabecera y detalle)
                Dim TotImpExenta, TotVentas10, TotIva10, TotVentas5, TotIva5 As String  'totales en detalle
                DataGrid1.DataSource = Nothing
                ' The grid is unbound before dt's rows are cleared, then dt is replaced by the
                ' newly loaded table.
                dt.Rows.Clear()
                Me.Cursor = Cursors.WaitCursor
                dt = Exportacion.CargarLibroVentas221Zendenor(EmpCodigo, TipoReporte, TextBox1.Text, TextBox2.Text, "", "")
                Me.Cursor = Cursors.Default
                If dt.Rows.Count = 0 Then
                    Mensaje("No hay Ventas para exportar en el rango de Fecha ingresada", 5000)
                    TextBox1.Focus()
                Else
                    Try
                        DataGrid1.DataSource = dt
                        Dim I As Long
                        ' Header rows set the record count (Monto1) and the total (Monto2); if
                        ' several headers exist, the last one wins. All other rows add their five
                        ' amounts into the running totals.
                        For I = 0 To dt.Rows.Count - 1
                            If CLng(dt.Rows(I).Item("TIPO")) = 1 Then
                                If OPCIONHECHAUKA = "1" Then
                                    Monto1 = dt.Rows.Count - CDec(dt.Rows(I).Item("CANTIDADREGISTROS"))   'Cantidad de Registros
                                    ' With option "1" a positive HAYEXENTOS adds one to the count.
                                    ' Exportar repeats this same step for the header line.
                                    If dt.Rows(I).Item("HAYEXENTOS") > 0 Then Monto1 = Monto1 + 1 'Cantidad de Registros mas Exentos
                                ElseIf OPCIONHECHAUKA = "2" Then
                                    Monto1 = dt.Rows(I).Item("CANTIDADREGISTROS") ' Cantidad de Registros
                                End If
                                Monto2 = dt.Rows(I).Item("MONTOTOTAL")   'Monto Total
                            Else
                                TotVentas10 = CDec(TotVentas10) + CDec(dt.Rows(I).Item("TOTALVENTA10"))
                                TotVentas5 = CDec(TotVentas5) + CDec(dt.Rows(I).Item("TOTALVENTA5"))
                                TotImpExenta = CDec(TotImpExenta) + CDec(dt.Rows(I).Item("IMPORTEEXENTA"))
                                TotIva10 = CDec(TotIva10) + CDec(dt.Rows(I).Item("TOTALIVA10"))
                                TotIva5 = CDec(TotIva5) + CDec(dt.Rows(I).Item("TOTALIVA5"))
                            End If
                        Next
                        TxtMoneda1.Text = Monto1
                        TxtMoneda2.Text = Monto2
                        TxtMoneda3.Text = TotVentas10
                        TxtMoneda4.Text = TotIva10
                        TxtMoneda5.Text = TotVentas5
                        TxtMoneda6.Text = TotIva5
                        TxtMoneda7.Text = TotImpExenta
                        ' TxtMoneda8 first holds the header total minus the detail sums.
                        ' Subtracting it back sets TxtMoneda2 to the detail sum itself, and that
                        ' value is stored in TxtMoneda9 for the export. For example, header 1800
                        ' and detail sum 1725 give a difference of 75, so TxtMoneda2 and
                        ' TxtMoneda9 both become 1725 and TxtMoneda8 is reset to 0.
                        TxtMoneda8.Text = CDec(Monto2) - (CDec(TotVentas10) + CDec(TotVentas5) + CDec(TotImpExenta) + CDec(TotIva5) + CDec(TotIva10))
                        TxtMoneda2.Text = CDec(TxtMoneda2.Text) - CDec(TxtMoneda8.Text)
                        TxtMoneda8.Text = 0
                        TxtMoneda9.Text = CDec(TxtMoneda2.Text)
                        TxtMoneda1.TextoSQL(TxtMoneda1.Text)
                        TxtMoneda2.TextoSQL(TxtMoneda2.Text)
                        TxtMoneda3.TextoSQL(TxtMoneda3.Text)
                        TxtMoneda4.TextoSQL(TxtMoneda4.Text)
                        TxtMoneda5.TextoSQL(TxtMoneda5.Text)
                        TxtMoneda6.TextoSQL(TxtMoneda6.Text)
                        TxtMoneda7.TextoSQL(TxtMoneda7.Text)
                        TxtMoneda8.TextoSQL(TxtMoneda8.Text)
                        ' With one row the message uses the table's row count; otherwise it uses
                        ' the header-derived count in TxtMoneda1.
                        If dt.Rows.Count = 1 Then
                            Mensaje("Se ha cargado " & dt.Rows.Count & " registro para exportar", 5000)
                        Else
                            Mensaje("Se han cargado " & TxtMoneda1.Text.Trim & " registros para exportar", 5000)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.ToString)
                        Exit Sub
                    End Try
                    ' These buttons are enabled only when the summary was built without an
                    ' error.
                    cmdExportar.Enabled = True
                    ' Cargar is disabled after a load, so loading a new range requires Limpiar
                    ' first.
                    cmdCargar.Enabled = False
                    TextBox3.Enabled = True
                    cmdDirección.Enabled = True
                    TextBox3.Focus()
                End If
            End If
        End If
    End Sub
#End Region

#Region "cmdExportar"
    ''' <summary>
    ''' Only checks that a folder was given. Whether it can be written is found out when Exportar
    ''' opens the file.
    ''' </summary>
    Private Sub cmdExportar_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
        If TextBox3.Text.Trim.Length = 0 Then
            Mensaje("No ha especificado una Dirección para la exportación", 5000)
            TextBox3.Focus()
        Else
            Exportar()
        End If
    End Sub
#End Region

#Region "MouseLeave - MouseMove"
    ''' <summary>
    ''' The colour changes on hover: light sea green while the mouse is over a button, black when it
    ''' leaves.
    ''' </summary>
    Private Sub cmdCargar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCargar.MouseLeave
        cmdCargar.ForeColor = Color.Black
    End Sub
    Private Sub cmdCargar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdCargar.MouseMove
        cmdCargar.ForeColor = Color.LightSeaGreen
    End Sub
    Private Sub cmdExportar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdExportar.MouseMove
        cmdExportar.ForeColor = Color.LightSeaGreen
    End Sub
    Private Sub cmdExportar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportar.MouseLeave
        cmdExportar.ForeColor = Color.Black
    End Sub
    Private Sub cmdLimpiar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.MouseLeave
        cmdLimpiar.ForeColor = Color.Black
    End Sub
    Private Sub cmdLimpiar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLimpiar.MouseMove
        cmdLimpiar.ForeColor = Color.LightSeaGreen
    End Sub
#End Region

#Region "KeyPress - KeyDown"
    ''' <summary>
    ''' Esc closes the form when the form itself receives the key.
    ''' </summary>
    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub
#End Region

#Region "Eventos no usados"
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
    End Sub
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter
    End Sub
#End Region

End Class
End Namespace
