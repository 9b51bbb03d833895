Imports System.Data.SqlClient

Namespace Contabilidad

''' <summary>
''' Formulario de busqueda: muestra las filas (CODIGO, NUMERO, DESCRIPCION y columnas extra) que le
''' carga Cargar_Datos, las filtra por lo escrito en TextBox1 y con Enter o doble clic cierra con
''' OK dejando la fila elegida en ResultadoBusqueda. Si nadie le cargo filas, al abrirse lee la
''' tabla de los globales CodigoBus, NumCodigoBus, DescripcionBus y NombretablaBus.
''' </summary>
Public Class BuscarCodigo
    Inherits System.Windows.Forms.Form

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dgBuscar As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Aceptar is the form's AcceptButton, so Enter in TextBox1 also reaches Elegir through
    ''' cmdAceptar_Click.
    ''' </summary>
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button

    ''' <summary>
    ''' dtDatos stays Nothing until Cargar_Datos runs, which is how the Load handler knows whether
    ''' to read the table named by the globals. vista is the view bound to the grid, and the text
    ''' filter is applied to it.
    ''' </summary>
    Private dtDatos As DataTable
    Private vista As DataView
    Private _resultado As Parametros

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.dgBuscar = New System.Windows.Forms.DataGridView
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.cmdCancelar = New System.Windows.Forms.Button
        CType(Me.dgBuscar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 20)
        Me.Label1.Text = "Buscar"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(70, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(410, 20)
        Me.TextBox1.TabIndex = 0
        '
        'dgBuscar
        '
        Me.dgBuscar.Anchor = CType((AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right), AnchorStyles)
        Me.dgBuscar.AllowUserToAddRows = False
        Me.dgBuscar.AllowUserToDeleteRows = False
        Me.dgBuscar.ReadOnly = True
        Me.dgBuscar.MultiSelect = False
        Me.dgBuscar.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.dgBuscar.RowHeadersVisible = False
        Me.dgBuscar.Location = New System.Drawing.Point(8, 36)
        Me.dgBuscar.Name = "dgBuscar"
        Me.dgBuscar.Size = New System.Drawing.Size(472, 260)
        Me.dgBuscar.TabIndex = 1
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Anchor = CType((AnchorStyles.Bottom Or AnchorStyles.Right), AnchorStyles)
        Me.cmdAceptar.Location = New System.Drawing.Point(314, 304)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(80, 24)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Text = "&Aceptar"
        '
        'cmdCancelar
        '
        Me.cmdCancelar.Anchor = CType((AnchorStyles.Bottom Or AnchorStyles.Right), AnchorStyles)
        Me.cmdCancelar.DialogResult = DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(400, 304)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(80, 24)
        Me.cmdCancelar.TabIndex = 3
        Me.cmdCancelar.Text = "&Cancelar"
        '
        'BuscarCodigo
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(488, 336)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.dgBuscar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.cmdCancelar)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        Me.Name = "BuscarCodigo"
        Me.ShowInTaskbar = False
        Me.StartPosition = FormStartPosition.CenterParent
        Me.Text = "Buscar"
        CType(Me.dgBuscar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    ''' <summary>La fila elegida (codigo, numero y descripcion).</summary>
    Public ReadOnly Property ResultadoBusqueda() As Parametros
        Get
            Return _resultado
        End Get
    End Property

    ''' <summary>Carga las filas del lector (que queda cerrado).</summary>
    Public Sub Cargar_Datos(ByVal dr As SqlDataReader)
        dtDatos = New DataTable("BUSCAR")
        Try
            ' DataTable.Load builds the columns from the reader's schema. The Finally closes the
            ' reader even when loading fails.
            dtDatos.Load(dr)
        Finally
            dr.Close()
        End Try
        vista = New DataView(dtDatos)
        dgBuscar.DataSource = vista
    End Sub

    ''' <summary>
    ''' Filtro de lo escrito: filas cuyo numero o descripcion contienen el texto.
    ''' </summary>
    Public Shared Function Filtro(ByVal texto As String) As String
        ' Blank text gives an empty filter, which clears RowFilter and shows every row again.
        If texto Is Nothing OrElse texto.Trim = "" Then Return ""
        ' Quotes are doubled for the string literal, and [, * and % are wrapped in brackets so
        ' LIKE matches them as plain characters. "[" is replaced first so the brackets added later
        ' are not escaped again: "50%" becomes "50[%]".
        Dim valor As String = texto.Trim.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        ' CONVERT lets LIKE work on a numeric NUMERO, and the leading and trailing % make it a
        ' "contains" match. For example, "ab" gives ... LIKE '%ab%' on both columns.
        Return "CONVERT(NUMERO, 'System.String') LIKE '%" & valor & "%' OR CONVERT(DESCRIPCION, 'System.String') LIKE '%" & valor & "%'"
    End Function

    ''' <summary>Codigo, numero y descripcion de una fila de la busqueda.</summary>
    Public Shared Function Resultado(ByVal fila As DataRowView) As Parametros
        Dim r As New Parametros
        ' Convert.ToString turns DBNull into an empty string, so Trim does not fail on null cells.
        r.CodBuscar = Convert.ToString(fila("CODIGO")).Trim
        r.NumBuscar = Convert.ToString(fila("NUMERO")).Trim
        r.DesBuscar = Convert.ToString(fila("DESCRIPCION")).Trim
        Return r
    End Function

    Private Sub BuscarCodigo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If dtDatos Is Nothing AndAlso NombretablaBus <> "" Then
            Cargar_Datos(funcion.Buscar(CodigoBus, NumCodigoBus, DescripcionBus, NombretablaBus, EmpCodigo, 1))
        End If
        ' Each column is checked first because the loaded query decides which columns exist.
        ' CODIGO is hidden but still read by Resultado.
        If dgBuscar.Columns.Contains("CODIGO") Then dgBuscar.Columns("CODIGO").Visible = False
        If dgBuscar.Columns.Contains("NUMERO") Then dgBuscar.Columns("NUMERO").HeaderText = "Número"
        If dgBuscar.Columns.Contains("DESCRIPCION") Then
            dgBuscar.Columns("DESCRIPCION").HeaderText = "Descripción"
            dgBuscar.Columns("DESCRIPCION").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
        End If
        TextBox1.Focus()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' vista is Nothing when no rows were loaded, so typing then does nothing.
        If vista IsNot Nothing Then vista.RowFilter = Filtro(TextBox1.Text)
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Down Then
            dgBuscar.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Elegir()
        ' With an empty grid, or every row filtered out, nothing is chosen and the form stays
        ' open.
        If dgBuscar.CurrentRow Is Nothing Then Exit Sub
        ' The grid is bound to a DataView, so each bound item is a DataRowView. On Cancel,
        ' _resultado stays Nothing.
        _resultado = Resultado(CType(dgBuscar.CurrentRow.DataBoundItem, DataRowView))
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdAceptar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAceptar.Click
        Elegir()
    End Sub

    Private Sub dgBuscar_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgBuscar.CellDoubleClick
        ' RowIndex is -1 for the header row, so double-clicking a header does not choose anything.
        If e.RowIndex >= 0 Then Elegir()
    End Sub

    Private Sub dgBuscar_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles dgBuscar.KeyDown
        If e.KeyCode = Keys.Enter Then
            Elegir()
            e.Handled = True
        End If
    End Sub

End Class

''' <summary>
''' El mismo formulario de busqueda con el nombre que usan los formularios de rango.
''' </summary>
Public Class Buscar
    Inherits BuscarCodigo
End Class

End Namespace
