' Lets the user load purchase records for a date range and write them as a tab-separated text file
' for the Hechauka report. The Cargar button validates both dates and fills the shared table dt
' from Exportacion.CargarLibroCompras211, binds it to the grid and shows totals in the TxtMoneda
' boxes. Exportar then reads that same dt and writes one line per row, using the total left in
' TxtMoneda9, so a load must always come before an export. Button enabling keeps that order:
' loading turns on export and the folder fields, exporting turns on Limpiar, and limpiar turns
' Cargar back on.
Imports System.Data.OracleClient
Namespace Contabilidad
Public Class Hechauka211_JALVORIA
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' Working values for the row being exported, overwritten on every pass of the Exportar loop
    ''' and never cleared between rows or runs.
    ''' </summary>
    Dim temp1, temp2, temp3, temp4, temp5, temp6, temp7, temp8, temp9, temp10 As String
    Dim temp11, temp12, temp13, temp14, temp15, temp16, temp17, temp18, temp19, temp20 As String
    Dim temp21, temp22, temp23, temp24, temp25, temp26, temp27, temp28, temp29 As String
    ''' <summary>
    ''' Table filled by cmdCargar_Click_1 and read by Exportar, so it carries data from one button
    ''' to the other.
    ''' </summary>
    Dim dt As New System.Data.DataTable
    ''' <summary>
    ''' Set to 1 when RadioButton1 is checked and 2 otherwise, then passed to CargarLibroCompras211.
    ''' </summary>
    Dim TipoReporte As Long
    Dim Exportacion As New SentHechauka.Hechauka2
    Dim Direccion As String
    Dim Funcion As New Funcion.Funcion
    ''' <summary>
    ''' Rows processed in the current export, used for the progress label and the final message.
    ''' </summary>
    Dim Cont As Long

    'Código generado por Diseñador de Windows Forms.

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

#End Region

    Private Sub Salir(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim Tecla As Short = Asc(e.KeyChar)
        ' Character code 27 is Escape, so this closes the form on that key.
        If Tecla = 27 Then Me.Close()
    End Sub

    Private Sub Exportar()

        If Strings.Right(Me.TextBox3.Text.Trim, 1) = "\" Then
            ' The file name is the folder, "Compras_", the year-month from FechaExportacion, "_",
            ' and the value Funcion.Descripcion_Tabla returns for the current company. For
            ' example, a folder of "C:\out" gets a backslash added here, while "C:\out\" takes the
            ' branch above, so both give "C:\out\Compras_…txt".
            Direccion = Me.TextBox3.Text.Trim & "Compras_" & FechaExportacion() & "_" & Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA = " & EmpCodigo & "----", "LANNONEX", EmpCodigo) & ".txt"
        Else
            Direccion = Me.TextBox3.Text.Trim & "\" & "Compras_" & FechaExportacion() & "_" & Funcion.Descripcion_Tabla("RUCCONTRIBUYENTE", "EMPRESA", "CODEMPRESA = " & EmpCodigo & "----", "LANNONEX", EmpCodigo) & ".txt"
        End If
        ' The outer handler covers FileOpen and the setup steps, so a failure to open the file is
        ' reported as a bad export folder.
        Try
            ' File number 1 is used by every PrintLine and FileClose below. Output mode replaces
            ' any file of the same name.
            FileOpen(1, Direccion, OpenMode.Output, OpenAccess.Write)
            Label3.Text = "0"
            Label3.Visible = True
            ProgressBar1.Maximum = dt.Rows.Count
            ProgressBar1.Visible = True
            ProgressBar1.Minimum = 0
            ProgressBar1.Step = 1
            ProgressBar1.BackColor = Color.Yellow
            Cont = 0
            DataGrid1.DataSource = dt
            Cursor = Cursors.WaitCursor
            Try
                ' PrintLine receives this one-element array as its argument list, so each call
                ' writes one whole tab-joined line and then a newline.
                Dim arrValue(0) As Object
                Dim arrString() As String
                Dim I As Long
                If dt.Rows.Count > 0 Then
                    For I = 0 To dt.Rows.Count - 1
                        ProgressBar1.PerformStep()
                        ' The percentage is computed before Cont is increased for this row. With 4
                        ' rows the label shows 0%, 25%, 50% and 75%, and it never reaches 100%
                        ' inside the loop.
                        Label3.Text = CStr(System.Math.Round(Cont * 100 / ProgressBar1.Maximum, 0)) + "%"
                        Label3.Refresh()


                        temp1 = dt.Rows(I).Item("TIPO")
                        temp2 = dt.Rows(I).Item("PERIODO")
                        temp3 = dt.Rows(I).Item("TIPOREPORTE")
                        temp4 = dt.Rows(I).Item("TIPOINFORMACION")
                        temp5 = dt.Rows(I).Item("CODIGOFORMULARIO")
                        temp6 = dt.Rows(I).Item("RUC")
                        ' Single quotes become character 180 and double quotes become two of them,
                        ' so neither quote character is written to the file. The same replacement
                        ' is applied to the RUC, verifier-digit and name fields that follow.
                        temp6 = temp6.Replace("'", Chr(180))
                        temp6 = temp6.Replace(Chr(34), Chr(180) & Chr(180))
                        temp7 = dt.Rows(I).Item("DIGITOVERIFICADOR")
                        temp7 = temp7.Replace("'", Chr(180))
                        temp7 = temp7.Replace(Chr(34), Chr(180) & Chr(180))
                        temp8 = dt.Rows(I).Item("NOMBRE")
                        temp8 = temp8.Replace("'", Chr(180))
                        temp8 = temp8.Replace(Chr(34), Chr(180) & Chr(180))
                        temp9 = dt.Rows(I).Item("RUCREPRESENTANTELEGAL")
                        temp9 = temp9.Replace("'", Chr(180))
                        temp9 = temp9.Replace(Chr(34), Chr(180) & Chr(180))
                        temp10 = dt.Rows(I).Item("DIGITOVERIFICADORLEGAL")
                        temp10 = temp10.Replace("'", Chr(180))
                        temp10 = temp10.Replace(Chr(34), Chr(180) & Chr(180))
                        temp11 = dt.Rows(I).Item("NOMBREREPRESENTANTELEGAL")
                        temp11 = temp11.Replace("'", Chr(180))
                        temp11 = temp11.Replace(Chr(34), Chr(180) & Chr(180))
                        temp12 = dt.Rows(I).Item("CANTIDADREGISTROS")
                        temp13 = dt.Rows(I).Item("MONTOTOTAL")
                        temp14 = dt.Rows(I).Item("NROTIMBRADO")
                        temp15 = dt.Rows(I).Item("TIPODOCUMENTO")
                        temp16 = dt.Rows(I).Item("NUMCOMPRA")
                        temp17 = dt.Rows(I).Item("FECHACOMPRA")
                        temp18 = dt.Rows(I).Item("TOTALCOMPRA10")
                        temp19 = dt.Rows(I).Item("TOTALIVA10")
                        temp20 = dt.Rows(I).Item("TOTALCOMPRA5")
                        temp21 = dt.Rows(I).Item("TOTALIVA5")
                        temp22 = dt.Rows(I).Item("IMPORTEEXENTA")
                        temp24 = dt.Rows(I).Item("CONDICIONCOMPRA")
                        ' The header total read from the row is overwritten with TxtMoneda9, which
                        ' cmdCargar_Click_1 set to the recomputed sum of bases, taxes and exempt
                        ' amounts.
                        temp13 = TxtMoneda9.Text
                        temp25 = "0"
                        temp26 = "NO"
                        temp27 = "2"
                        temp28 = dt.Rows(I).Item("CONDICION")
                        temp29 = dt.Rows(I).Item("CANTCUOTAS")
                        Cont = Cont + 1
                        ' Rows whose TIPO is 1 are written in header layout and all others in
                        ' detail layout.
                        If Val(dt.Rows(I).Item("TIPO")) = 1 Then
                            ' Header line has 15 fields and 14 tabs, 29 strings in all: TIPO
                            ' through the legal representative, the record count, the total, then
                            ' the constants "NO" and "2".
                            arrString = New String(28) {temp1.Trim, vbTab, temp2.Trim, vbTab, temp3.Trim, vbTab, temp4.Trim, vbTab, temp5.Trim, vbTab, temp6.Trim, vbTab, temp7.Trim, vbTab, temp8.Trim, vbTab, temp9.Trim, vbTab, temp10.Trim, vbTab, temp11.Trim, vbTab, temp12.Trim, vbTab, temp13.Trim, vbTab, temp26.Trim, vbTab, temp27.Trim}
                            arrValue(0) = String.Concat(arrString)

                            PrintLine(1, arrValue)
                        Else
                            ' Detail line has 16 fields and 15 tabs, 31 strings in all: TIPO,
                            ' supplier RUC, verifier digit and name, the document fields, the 10%
                            ' and 5% bases and taxes, the exempt amount, the constant "0",
                            ' CONDICION and CANTCUOTAS.
                            arrString = New String(30) {temp1.Trim, vbTab, temp6.Trim, vbTab, temp7.Trim, vbTab, temp8.Trim, vbTab, temp14.Trim, vbTab, temp15.Trim, vbTab, temp16.Trim, vbTab, temp17.Trim, vbTab, temp18.Trim, vbTab, temp19.Trim, vbTab, temp20.Trim, vbTab, temp21.Trim, vbTab, temp22.Trim, vbTab, temp25.Trim, vbTab, temp28.Trim, vbTab, temp29.Trim}
                            arrValue(0) = String.Concat(arrString)

                            PrintLine(1, arrValue)
                        End If

                    Next
                End If
                ' The file is closed before any message is shown, so its contents are complete
                ' when the user is told the export finished.
                FileClose(1)
                Cursor = Cursors.Default
                Dim I21 As Long
                For I21 = 0 To 500000

                Next
                Me.Label3.Visible = False
                Me.ProgressBar1.Visible = False
                ' When there are two or more rows, the message compares Cont with the row count. A
                ' table of 0 or 1 rows always shows the single-record text.
                If dt.Rows.Count > 1 Then
                    If Me.Cont = dt.Rows.Count Then
                        Me.Mensaje("Se han exportado los " & CStr(dt.Rows.Count) & " Registros cargados ", 50000)
                    ElseIf Me.Cont < dt.Rows.Count Then
                        Me.Mensaje("Se ha exportado solamente  " & Me.Cont & " de los " & CStr(dt.Rows.Count) & " registros cargados ", 50000)
                    End If
                Else
                    Me.Mensaje("Se ha exportado el registro cargado", 50000)
                End If

                ' After an export only Limpiar stays usable, so another export needs limpiar and a
                ' fresh load first.
                Me.cmdExportar.Enabled = False
                Me.cmdLimpiar.Enabled = True
            Catch ex As Exception
                MsgBox("Error.." & Chr(13) & "Ha ocurrido un error durante la exportación...", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Exportar")
                ' Cont is shown next to the error because it was increased before the failing row
                ' was written, which tells how far the loop got.
                MsgBox(ex.ToString & " " & Cont.ToString, MsgBoxStyle.OKOnly)
                FileClose(1)
                Me.TextBox3.Focus()
                Me.Cursor = Cursors.Default
                Me.ProgressBar1.Visible = False
                Me.Label3.Visible = False
            End Try
        Catch ex As Exception
            MsgBox("Error.." & Chr(13) & "Dirección de exportación no válida...", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Exportar")

            FileClose(1)
            Me.TextBox3.Focus()
            Me.Cursor = Cursors.Default
            Me.ProgressBar1.Visible = False
            Me.Label3.Visible = False

        End Try
    End Sub

    Public Sub Mensaje(ByVal mensaje_desplegar As String, ByVal intervalo As Integer)
        ' The text "0" means "show nothing". Any other text sets up WinPopup1 with title
        ' "Hechauka", auto-hide driven by intervalo, and auto-show.
        If mensaje_desplegar <> "0" Then
            WinPopup1.WinPopupTitulo = "Hechauka"
            WinPopup1.WinPopupMensaje = mensaje_desplegar
            WinPopup1.WinPopupAutoHide = True
            WinPopup1.WinPopupGosthSpeed = 25
            WinPopup1.WinPopupAutoHideSpeed = intervalo
            WinPopup1.WinPopupAutoShow = True
            WinPopup1.WinPopupGosth = True
        End If
    End Sub

    Public Function FechaExportacion()
        Dim Dia As String
        Dim Mes As String
        Dim Año As String
        Dim NombreArchivo As String
        ' The character positions assume the short date reads as two-digit day, separator,
        ' two-digit month, separator, year. The result is the year followed by the month, and the
        ' day is read but not used in the name.
        Dia = Mid(Now.ToShortDateString, 1, 2)
        Mes = Mid(Now.ToShortDateString, 4, 2)
        Año = Mid(Now.ToShortDateString, 7)
        NombreArchivo = Año + Mes
        Return NombreArchivo
    End Function

    ''' <summary>
    ''' On load the form resets its fields and buttons, sets the captions and tooltips, and hides
    ''' the progress bar until an export starts.
    ''' </summary>
    Private Sub _Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.limpiar()
        Me.Texto()
        Me.ProgressBar1.Visible = False

    End Sub

    ''' <summary>
    ''' Puts the form back in its pre-load state: dates, folder and totals are empty, totals are
    ''' read-only, and Cargar is the only action button enabled. It also selects RadioButton1, so
    ''' TipoReporte defaults to 1.
    ''' </summary>
    Private Sub limpiar()
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = ""
        Me.TextBox3.Text = ""
        Me.Label3.Text = ""
        Me.TxtMoneda1.Text = ""
        Me.TxtMoneda2.Text = ""
        Me.TxtMoneda3.Text = ""
        Me.TxtMoneda4.Text = ""
        Me.TxtMoneda5.Text = ""
        Me.TxtMoneda6.Text = ""
        Me.TxtMoneda7.Text = ""
        Me.TxtMoneda8.Text = ""
        Me.TxtMoneda1.ReadOnly = True
        Me.TxtMoneda2.ReadOnly = True
        Me.TxtMoneda3.ReadOnly = True
        Me.TxtMoneda4.ReadOnly = True
        Me.TxtMoneda5.ReadOnly = True
        Me.TxtMoneda6.ReadOnly = True
        Me.TxtMoneda7.ReadOnly = True
        Me.TxtMoneda8.ReadOnly = True
        Me.cmdExportar.Enabled = False
        Me.cmdCargar.Enabled = True
        Me.TextBox3.Enabled = False
        Me.cmdDirección.Enabled = False
        Me.cmdLimpiar.Enabled = False
        Me.RadioButton1.Checked = True
        Me.TextBox1.Focus()
    End Sub

    Private Sub Texto()
        Me.Label1.Text = "Desde Fecha"
        Me.Label2.Text = "Hasta Fecha"
        Me.Label4.Text = "Dirección"
        Me.Label6.Text = "Empresa : " & EmpDescripcion
        Me.cmdDirección.Text = "..."
        Me.cmdCargar.Text = "&Cargar"
        Me.cmdExportar.Text = "&Exportar"
        Me.cmdLimpiar.Text = "&Limpiar"
        Me.Tool.SetToolTip(Me.cmdCargar, "Carga los registros")
        Me.Tool.SetToolTip(Me.cmdExportar, "Exporta los registros")
        Me.Tool.SetToolTip(Me.cmdLimpiar, "Limpia los criterios")
        Me.Tool.SetToolTip(Me.cmdSalir, "Abandona la Pantalla")
        Me.Tool.SetToolTip(Me.cmdDirección, "Busca la Dirección para Exportar")
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        ' Only digits, '*', '/', Enter, space and Backspace are accepted. Any other character
        ' makes InStr return 0 (False), so Tecla becomes 0 and the key is discarded further down.
        Dim TeclasValidas As Object = "0123456789*/" & Chr(CInt(Keys.Enter)) & " " & Chr(CInt(Keys.Back))
        Dim LaTecla As Object = Chr(CInt(Keys.Tab))

        If InStr(CType(TeclasValidas, String), CStr(e.KeyChar)) = False Then
            Tecla = 0
        End If

        If Tecla = CInt(Keys.Enter) Then
            Me.TextBox2.Focus()
        End If
        ' The slash is added before the typed character when the trimmed text already has 2 or 5
        ' characters, giving a dd/mm/ layout. Typing 1, 5 and 0 produces "15/0". Any key other
        ' than Backspace triggers it, including Enter and rejected keys.
        If Not (Tecla = CInt(Keys.Back)) And (Me.TextBox1.Text.Trim.Length = 2 Or Me.TextBox1.Text.Trim.Length = 5) Then
            Me.TextBox1.AppendText("/")
        End If
        ' Code 42 is '*', which replaces the whole field with today's short date and does not
        ' insert the star.
        If Tecla = 42 Then
            Me.TextBox1.Text = Now.ToShortDateString
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        ' Same filtering, automatic slashes and '*' shortcut as TextBox1, except that Enter moves
        ' focus to Cargar.
        Dim TeclasValidas As Object = "0123456789*/" & Chr(CInt(Keys.Enter)) & " " & Chr(CInt(Keys.Back))

        If InStr(CType(TeclasValidas, String), CStr(e.KeyChar)) = False Then
            Tecla = 0
        End If

        If Tecla = CInt(Keys.Enter) Then
            Me.cmdCargar.Focus()
        End If
        If Not (Tecla = CInt(Keys.Back)) And (Me.TextBox2.Text.Trim.Length = 2 Or Me.TextBox2.Text.Trim.Length = 5) Then
            Me.TextBox2.AppendText("/")
        End If
        If Tecla = 42 Then
            Me.TextBox2.Text = Now.ToShortDateString
            e.Handled = True
        End If
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Up arrow (38) returns focus to the start date and Down arrow (40) moves it to Cargar.
        Select Case e.KeyCode
            'Tecla ARRIBA
            Case 38
                Me.TextBox1.Focus()
            Case 40
                Me.cmdCargar.Focus()
        End Select
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' In the start-date box both Up (38) and Down (40) move focus to the end-date box.
        Select Case e.KeyCode
            'Tecla ARRIBA
            Case 38
                Me.TextBox2.Focus()
            Case 40
                Me.TextBox2.Focus()
        End Select
    End Sub

    Private Sub cmdDirección_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDirección.Click
        Call BuscarDireccion()
    End Sub

    ''' <summary>
    ''' Opens the folder picker at My Computer. TextBox3 changes only when the user confirms with
    ''' OK, so Cancel keeps any earlier path.
    ''' </summary>
    Private Sub BuscarDireccion()
        'Inicio del manejo del control de interfaz
        Dlexportar.Description = "Exportar a: "
        Dlexportar.RootFolder = Environment.SpecialFolder.MyComputer
        Dlexportar.ShowNewFolderButton = True
        'Presenta el diálogo
        If Dlexportar.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.TextBox3.Text = Dlexportar.SelectedPath
        End If
        ' A warning is shown only when no path exists after the dialog, whether the user cancelled
        ' or never picked a folder.
        If Me.TextBox3.Text.Trim.Length = 0 Then
            Me.Mensaje("No ha Seleccionado directorio para exportar", 5000)
        Else
        End If
    End Sub

    Private Sub cmdlimpiar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLimpiar.Click
        Call limpiar()
    End Sub

    Private Sub TextBox3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        Dim Tecla As Short = Asc(e.KeyChar)
        If Tecla = CInt(Keys.Enter) Then
            Me.cmdExportar.Focus()
        End If
        ' The key is suppressed only when its character code is 0. Any other character can be
        ' typed freely into the folder path.
        If Tecla = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub TextBox3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox3.KeyDown
        ' F9 in the folder box opens the same folder picker as the "..." button.
        If e.KeyCode = CInt(Keys.F9) Then
            Call BuscarDireccion()
        End If
    End Sub

    ''' <summary>
    ''' An empty box is left alone here because cmdCargar_Click_1 checks for missing dates. Valid
    ''' text is rewritten through CDate, so it takes the current culture's date format.
    ''' </summary>
    Private Sub TextBox1_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.Validated
        If Me.TextBox1.Text.Trim.Length > 0 Then
            ' An invalid date sends focus back to the box and shows a popup, but the text is kept
            ' as typed.
            If Not IsDate(Me.TextBox1.Text) Then
                Me.TextBox1.Focus()
                Mensaje("Fecha no válida...", 5000)
                Exit Sub
            Else
                Me.TextBox1.Text = CDate(Me.TextBox1.Text)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same check and normalization for the end date.
    ''' </summary>
    Private Sub TextBox2_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.Validated
        If Me.TextBox2.Text.Trim.Length > 0 Then
            If Not IsDate(Me.TextBox2.Text) Then
                Me.TextBox2.Focus()
                Mensaje("Fecha no válida...", 5000)
                Exit Sub
            Else
                Me.TextBox2.Text = CDate(Me.TextBox2.Text)
            End If
        End If
    End Sub

    Private Sub cmdSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSalir.Click
        Me.Close()
    End Sub

    Private Sub cmdSalir_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSalir.MouseLeave
        Me.cmdSalir.ForeColor = Color.Black
    End Sub

    Private Sub cmdSalir_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdSalir.MouseMove
        Me.cmdSalir.ForeColor = Color.LightSeaGreen
    End Sub

    Private Sub cmdCargar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCargar.Click
        ' The running totals are strings. Each + with a CDec value makes Visual Basic convert the
        ' string to a number and add, and the sum is stored back as text.
        Dim CantidadRegistros, TotalImporteLineas, BaseImponibleDiez, IVALineaDiez As String
        Dim BaseImponibleCinco, IVALineaCinco, ImporteExentas As String
        Dim I As Long
        ' The checks run in order: missing start date, missing end date, then an invalid date in
        ' either box. Only when all pass does the Else branch load data.
        If Me.TextBox1.Text.Trim.Length = 0 Then
            Me.TextBox1.Focus()
            Mensaje("Ingrese la Fecha Desde", 5000)
        ElseIf Me.TextBox2.Text.Trim.Length = 0 Then
            Me.TextBox2.Focus()
            Mensaje("Ingrese la Fecha Hasta", 5000)
            Exit Sub
        ElseIf Not IsDate(Me.TextBox1.Text.Trim) Then
            Mensaje("Fecha Desde no Válida...", 5000)
            Me.TextBox1.Focus()
            Exit Sub
        ElseIf Not IsDate(Me.TextBox2.Text.Trim) Then
            Mensaje("Fecha Hasta no Válida...", 5000)
            Me.TextBox2.Focus()
            Exit Sub
        Else
            If Me.RadioButton1.Checked = True Then
                TipoReporte = 1
            Else
                TipoReporte = 2
            End If

            Me.DataGrid1.DataSource = Nothing
            ' The old table's rows are cleared after the grid is unbound and before dt is replaced
            ' by the newly loaded table.
            dt.Rows.Clear()
            Cursor = Cursors.WaitCursor
            dt = Exportacion.CargarLibroCompras211(EmpCodigo, TipoReporte, Me.TextBox1.Text, Me.TextBox2.Text)
            Cursor = Cursors.Default

            Try


                'cargar datos al datagrid
                If dt.Rows.Count = 0 Then
                    Me.Mensaje("No hay Compras para exportar en el rango de Fecha ingresada", 5000)
                    Me.TextBox1.Focus()
                    Exit Sub
                Else
                    Me.DataGrid1.DataSource = dt

                    For I = 0 To dt.Rows.Count - 1
                        ' The TIPO 1 row supplies the record count and declared total. Every other
                        ' row adds its 10% and 5% bases, exempt amount and both taxes to the
                        ' running sums.
                        If CLng(dt.Rows(I).Item("TIPO")) = 1 Then
                            CantidadRegistros = dt.Rows(I).Item("CANTIDADREGISTROS")
                            TotalImporteLineas = dt.Rows(I).Item("MONTOTOTAL")
                        Else
                            BaseImponibleDiez = BaseImponibleDiez + CDec(dt.Rows(I).Item("TOTALCOMPRA10"))
                            BaseImponibleCinco = BaseImponibleCinco + CDec(dt.Rows(I).Item("TOTALCOMPRA5"))
                            ImporteExentas = ImporteExentas + CDec(dt.Rows(I).Item("IMPORTEEXENTA"))
                            IVALineaDiez = IVALineaDiez + CDec(dt.Rows(I).Item("TOTALIVA10"))
                            IVALineaCinco = IVALineaCinco + CDec(dt.Rows(I).Item("TOTALIVA5"))
                        End If
                    Next

                    Me.TxtMoneda1.Text = CantidadRegistros
                    Me.TxtMoneda2.Text = TotalImporteLineas
                    Me.TxtMoneda3.Text = BaseImponibleDiez
                    Me.TxtMoneda4.Text = IVALineaDiez
                    Me.TxtMoneda5.Text = BaseImponibleCinco
                    Me.TxtMoneda6.Text = IVALineaCinco
                    Me.TxtMoneda7.Text = ImporteExentas


                    ' TxtMoneda8 first holds the declared total minus the sum of bases, taxes and
                    ' exempt amounts, and the next line subtracts that from the declared total.
                    ' For a total of 1100 with parts 500+50+200+10+300=1060, the difference is 40,
                    ' so TxtMoneda2 becomes 1060 and TxtMoneda8 is then set to 0.
                    Me.TxtMoneda8.Text = CDec(TotalImporteLineas) - (CDec(BaseImponibleDiez) + CDec(BaseImponibleCinco) + CDec(ImporteExentas) + CDec(IVALineaCinco) + CDec(IVALineaDiez))
                    Me.TxtMoneda2.Text = CDec(Me.TxtMoneda2.Text) - CDec(Me.TxtMoneda8.Text)
                    Me.TxtMoneda8.Text = 0
                    ' TxtMoneda9 keeps the recomputed total, and Exportar writes it into the
                    ' header line.
                    Me.TxtMoneda9.Text = Me.TxtMoneda2.Text
                    Me.TxtMoneda1.TextoSQL(Me.TxtMoneda1.Text)
                    Me.TxtMoneda2.TextoSQL(Me.TxtMoneda2.Text)
                    Me.TxtMoneda3.TextoSQL(Me.TxtMoneda3.Text)
                    Me.TxtMoneda4.TextoSQL(Me.TxtMoneda4.Text)
                    Me.TxtMoneda5.TextoSQL(Me.TxtMoneda5.Text)
                    Me.TxtMoneda6.TextoSQL(Me.TxtMoneda6.Text)
                    Me.TxtMoneda7.TextoSQL(Me.TxtMoneda7.Text)
                    Me.TxtMoneda8.TextoSQL(Me.TxtMoneda8.Text)

                    ' With exactly one row the message uses the row count. Otherwise it reports
                    ' the header's CANTIDADREGISTROS value shown in TxtMoneda1.
                    If dt.Rows.Count = 1 Then
                        Me.Mensaje("Se ha cargado " & CStr(dt.Rows.Count) & " registro para exportar", 5000)
                    Else
                        Me.Mensaje("Se han cargado " & Me.TxtMoneda1.Text.Trim & " registros para exportar", 5000)
                    End If
                End If
            Catch ex As Exception
                ' An error while filling the totals is shown raw and ends the handler, so the grid
                ' may already show the new table.
                MsgBox(ex.ToString)
                Exit Sub
            End Try

            ' This runs only after a successful load; an exception in the block above leaves
            ' export disabled.
            Me.cmdExportar.Enabled = True
            ' Cargar is disabled until limpiar runs, so dt cannot be reloaded in the middle of an
            ' export.
            Me.cmdCargar.Enabled = False
            Me.TextBox3.Enabled = True
            Me.cmdDirección.Enabled = True
            Me.TextBox3.Focus()
        End If
    End Sub

    Private Sub cmdExportar_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExportar.Click
        ' Exportar runs only when a folder path is filled in. Whether the folder actually exists
        ' is found out when FileOpen tries to create the file.
        If Me.TextBox3.Text.Trim.Length = 0 Then
            Me.Mensaje("No ha especificado una Dirección para la exportación", 5000)
            Me.TextBox3.Focus()
            Exit Sub
        End If
        Call Exportar()
    End Sub

    Private Sub cmdCargar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCargar.MouseLeave
        Me.cmdCargar.ForeColor = Color.Black
    End Sub

    Private Sub cmdCargar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdCargar.MouseMove
        Me.cmdCargar.ForeColor = Color.LightSeaGreen
    End Sub

    Private Sub cmdExportar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdExportar.MouseMove
        Me.cmdExportar.ForeColor = Color.LightSeaGreen
    End Sub

    Private Sub cmdExportar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExportar.MouseLeave
        Me.cmdExportar.ForeColor = Color.Black
    End Sub

    Private Sub cmdLimpiar_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdLimpiar.MouseLeave
        Me.cmdLimpiar.ForeColor = Color.Black
    End Sub

    Private Sub cmdLimpiar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdLimpiar.MouseMove
        Me.cmdLimpiar.ForeColor = Color.LightSeaGreen
    End Sub

    Private Sub _KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Pressing Escape closes the form from this form-level key handler, the same as the Salir
        ' button.
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub
End Class
End Namespace
