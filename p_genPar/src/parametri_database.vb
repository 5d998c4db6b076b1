''' <summary>
''' The general parameters of a program: a tree of menus (men0) and submenus (men1), each
''' submenu holding integer and double parameters. The values sit in VuteI and VuteD under the
''' parameter's index; the integer and the double indices are two separate ranges.
''' </summary>
Public Class parametri_database

    ''' <summary>Highest parameter index.</summary>
    Public Const GP1_MAXPAR As Integer = 300

    Public VuteI(GP1_MAXPAR) As Integer
    Public VuteD(GP1_MAXPAR) As Double

    Public menu0 As New List(Of gp1_menu)
    Public menu1 As New List(Of gp1_menu)
    Public voci As New List(Of gp1_voce)

End Class

''' <summary>A menu (men1 = -1) or a submenu of men0.</summary>
Public Class gp1_menu
    Public men0 As Integer
    Public men1 As Integer = -1
    Public nome As String = ""
    Public descrizione As String = ""
    Public nota As String = ""
End Class

''' <summary>
''' One parameter. tipoDato is "I" (value in VuteI) or "D" (VuteD). tipo, for integers: 0 number,
''' 1 colour (RGB), 2 colour index, 3 yes/no. A limit applies where its controllo is 1.
''' dipendeDa is the index of the yes/no parameter that enables this one (-1 none).
''' </summary>
Public Class gp1_voce
    Public tipoDato As String = "I"
    Public indice As Integer
    Public men0 As Integer
    Public men1 As Integer
    Public descrizione As String = ""
    Public tipo As Integer
    Public controlloMax As Integer
    Public valoreMax As Double
    Public controlloMin As Integer
    Public valoreMin As Double
    Public dipendeDa As Integer = -1
End Class
