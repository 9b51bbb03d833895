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
