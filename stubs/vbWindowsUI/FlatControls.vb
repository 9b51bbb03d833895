' Stand-in for the outside vbWindowsUI library: its flat ComboBox, CheckBox and RadioButton.
' The forms use them only as the plain WinForms controls (DataSource, DisplayMember,
' ValueMember, SelectedIndex, SelectedValue, Items, DropDownStyle, Checked, CheckedChanged),
' so each one is the standard control with a flat look.

Public Class FlatComboBox
    Inherits ComboBox

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub

    ' Como el ComboBox de .NET, un DataSet con DisplayMember/ValueMember "Tabla.Campo" se enlaza a esa tabla.
    Protected Overrides Sub OnDisplayMemberChanged(ByVal e As EventArgs)
        If EnTabla(Me.DisplayMember) Then Me.DisplayMember = Me.DisplayMember.Substring(Me.DisplayMember.IndexOf("."c) + 1) Else MyBase.OnDisplayMemberChanged(e)
    End Sub

    Protected Overrides Sub OnValueMemberChanged(ByVal e As EventArgs)
        If EnTabla(Me.ValueMember) Then Me.ValueMember = Me.ValueMember.Substring(Me.ValueMember.IndexOf("."c) + 1) Else MyBase.OnValueMemberChanged(e)
    End Sub

    ''' <summary>Si el miembro es "Tabla.Campo" sobre un DataSet (o esa tabla), deja la tabla como origen.</summary>
    Private Function EnTabla(ByVal miembro As String) As Boolean
        Dim punto As Integer = miembro.IndexOf("."c)
        If punto <= 0 Then Return False
        Dim ds As System.Data.DataSet = TryCast(Me.DataSource, System.Data.DataSet)
        If ds IsNot Nothing AndAlso ds.Tables.Contains(miembro.Substring(0, punto)) Then Me.DataSource = ds.Tables(miembro.Substring(0, punto))
        Dim tabla As System.Data.DataTable = TryCast(Me.DataSource, System.Data.DataTable)
        Return tabla IsNot Nothing AndAlso tabla.TableName = miembro.Substring(0, punto)
    End Function

End Class

Public Class FlatCheckBox
    Inherits CheckBox

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub

End Class

Public Class FlatRadioButton
    Inherits RadioButton

    Public Sub New()
        MyBase.New()
        Me.FlatStyle = FlatStyle.Flat
    End Sub

End Class
