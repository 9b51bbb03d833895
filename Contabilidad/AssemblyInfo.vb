' The program (Contabilidad.exe, C#) opens these forms from MDIContabilidad and sets the buttons the
' designers declare Friend (cmdRango ...), so it sees this assembly's Friend members.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Contabilidad")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("VbTests")>
