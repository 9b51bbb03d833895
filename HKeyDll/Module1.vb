''' <summary>
''' Holds state shared across the program: a binding to a native hardware-key routine, two 256-entry
''' integer lookup tables and a password string. The module has no access modifier, so it defaults
''' to Friend, and its Public members are reachable without qualification only inside the same
''' assembly. Each table has exactly 256 entries, indexed 0 to 255, so any byte value is a valid
''' index. Every entry is a hex constant no greater than &amp;HFF, so each lookup also yields a
''' value in the byte range. The arrays and the string are mutable fields rather than constants, so
''' a write from any caller changes what every later reader sees.
''' </summary>
Module Module1
    ''' <summary>
    ''' The Declare has no Ansi, Unicode or Auto modifier, so the string argument is marshalled as
    ''' ANSI. The Alias repeats the export name exactly, which ties the VB name to that entry point
    ''' even if the VB name is changed. The DLL is resolved on the first call, not when the module
    ''' loads, so a missing hkey-w32.dll shows up as a DllNotFoundException at that call and a
    ''' missing export as an EntryPointNotFoundException. Long is a 64-bit integer in VB.NET, and
    ''' callers receive the native return value through that type.
    ''' </summary>
    Declare Function HARDkey Lib "hkey-w32.dll" Alias "HARDkey" (ByVal buf As String) As Long
    ' sBox1 -- substitution matrix
    Public sBox1() As Integer = {&H20, &H46, &H68, &HBE, &HE8, &H79, &H86, &H3B, _
                                 &HD0, &H7B, &HE, &HC9, &HC0, &H82, &HE0, &H53, _
                                 &H90, &H2, &H56, &HD6, &H6C, &H2F, &HA8, &HF2, _
                                 &H80, &H0, &H6, &HB7, &HA0, &HFD, &H10, &H32, _
                                 &H40, &H8F, &H76, &H1A, &HC, &H38, &HF6, &HDD, _
                                 &H19, &H4, &H2E, &HAB, &H4C, &H13, &HF8, &H41, _
                                 &H60, &H42, &HDE, &HD1, &HAC, &H85, &HE2, &H3, _
                                 &HF0, &H52, &HD4, &H5A, &HC8, &H9B, &H9A, &HD2, _
                                 &H1C, &H92, &H39, &H34, &H70, &H5C, &HB2, &H58, _
                                 &H98, &H44, &H31, &H50, &H8C, &HAD, &H6A, &H3D, _
                                 &H4B, &H77, &HFC, &HCA, &H4A, &H28, &H6E, &H99, _
                                 &H78, &HB3, &H1, &H64, &H47, &H23, &H88, &H2B, _
                                 &H18, &H61, &HEE, &H29, &H74, &H7A, &H12, &H1B, _
                                 &H49, &HBA, &HC6, &H30, &H24, &HCB, &H8A, &H16, _
                                 &H11, &H5D, &H69, &HFE, &H5E, &H6B, &H48, &H9C, _
                                 &H45, &H95, &H72, &H65, &H2C, &H62, &HA, &H9D, _
                                 &H55, &HC5, &HFA, &HDC, &H25, &H1F, &HD8, &HC2, _
                                 &H5B, &HC3, &H9, &H9F, &H84, &HEF, &H8, &HDF, _
                                 &H8E, &H6F, &H7, &H2A, &H7E, &H93, &HE4, &H59, _
                                 &HB8, &HA4, &H7C, &HF7, &H96, &H75, &H3C, &HA9, _
                                 &H14, &HF3, &H37, &HCC, &HA3, &HB9, &H36, &H8B, _
                                 &H63, &HE5, &H87, &H5, &H22, &HB0, &H5F, &HDB, _
                                 &H1E, &HC4, &HF4, &HE9, &H4D, &H3F, &HB5, &HA5, _
                                 &H91, &H51, &H67, &HAF, &HEC, &H97, &HB4, &HE3, _
                                 &H94, &H1D, &H4E, &HA6, &HB1, &HCF, &HB6, &HBB, _
                                 &H7F, &HF5, &H15, &H89, &HA2, &HF1, &H83, &H54, _
                                 &H57, &H4F, &HD, &HB, &HAE, &H7D, &HDA, &H9E, _
                                 &H3A, &HBF, &H43, &HBD, &HD7, &H3E, &HCE, &HF9, _
                                 &H35, &HCD, &HEA, &HA7, &H71, &H66, &HE6, &H2D, _
                                 &HD9, &HE1, &HE7, &HAA, &H81, &HF, &HED, &HC7, _
                                 &H27, &H17, &HBC, &HD5, &H8D, &H33, &HEB, &HA1, _
                                 &H6D, &HFB, &H73, &H21, &HD3, &HC1, &H26, &HFF}



    ' sBox2 -- substitution matrix
    Public sBox2() As Integer = {&HA0, &HB5, &HC0, &HEF, &H5C, &H52, &HDA, &HF7, _
                                 &H58, &HD9, &H92, &HCA, &H74, &H2E, &H44, &H38, _
                                 &HD0, &H50, &H96, &H6A, &HF0, &H23, &HB2, &HCE, _
                                 &HE0, &H3, &H5, &H76, &H2, &H62, &H7C, &HA8, _
                                 &H80, &HE, &H84, &HAA, &H30, &H3E, &H32, &H12, _
                                 &HE8, &H11, &HD2, &HD4, &HA4, &HF8, &HD8, &H4, _
                                 &H20, &H8E, &HE2, &H43, &H18, &HC2, &HB8, &H73, _
                                 &H48, &H78, &H46, &H87, &H2F, &HB6, &H39, &HEE, _
                                 &H0, &HB4, &H5A, &H66, &H64, &H7, &H25, &H88, _
                                 &HC8, &HC, &H14, &H79, &H22, &HAF, &HF, &H13, _
                                 &H34, &H51, &H82, &H16, &H3C, &HF2, &H8C, &H94, _
                                 &H4A, &H6C, &H60, &H24, &H4C, &H47, &H59, &H10, _
                                 &H40, &H35, &HC6, &HAE, &H1F, &H81, &HC4, &H19, _
                                 &H5D, &HB0, &H2D, &H6, &H4E, &HB7, &H98, &H5F, _
                                 &H5B, &H1E, &H4F, &H97, &H9C, &H8A, &H63, &H75, _
                                 &H90, &H7F, &H27, &H71, &HBC, &H49, &H77, &HE7, _
                                 &H42, &H7A, &HEC, &HE1, &HD, &H15, &H6F, &H93, _
                                 &H29, &HB, &H36, &H69, &H7E, &H33, &H21, &H7D, _
                                 &H3A, &HA1, &H55, &HBB, &HFC, &H41, &HA2, &HC5, _
                                 &H6E, &HC1, &H7B, &HDD, &H1A, &H8D, &H3F, &HE3, _
                                 &H1C, &HA9, &H6B, &HFE, &H28, &H70, &HA5, &H56, _
                                 &H5E, &HC7, &H1D, &H9E, &H8F, &HB9, &H54, &H37, _
                                 &HA6, &HA, &H61, &HDF, &H2C, &HF5, &HB1, &HBD, _
                                 &HA7, &HF4, &HAC, &HF1, &H9D, &HF3, &H26, &H4D, _
                                 &H68, &HD6, &H3D, &H8, &H57, &H9F, &H9A, &H53, _
                                 &H1B, &HAD, &H72, &H83, &H86, &HBF, &HF6, &HEA, _
                                 &H8B, &HE5, &H99, &HD3, &H89, &H45, &H95, &H17, _
                                 &HC3, &HD5, &H85, &H4B, &HC9, &HDC, &HAB, &HF9, _
                                 &HCC, &HE9, &H91, &H3B, &H65, &HBE, &H2B, &HFA, _
                                 &HE6, &H67, &HD1, &H1, &H31, &HEB, &H2A, &H9, _
                                 &HBA, &HCD, &H9B, &HFD, &HCF, &HA3, &HED, &HDE, _
                                 &HCB, &HFF, &HD7, &HE4, &HFB, &HB3, &HDB, &H6D}


    ''' <summary>
    ''' The password is set once by the module's field initializer before the module is first used.
    ''' Because it is an ordinary Public field, any code in the assembly can read or reassign it,
    ''' and a reassignment is seen by every later reader for the rest of the process.
    ''' </summary>
    Public password As String = "<HARDKEY_PASSWORD>"
End Module
