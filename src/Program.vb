Imports InTheHand.AdoceNet
Imports InTheHand.Data.Adoce

''' <summary>
''' The start of the program, its database connections, and the recordsets and values that the
''' screens hand to each other.
''' </summary>
Module Program
    Public con As New Connection
    Public con1 As AdoceConnection
    Public rec1 As New Recordset
    Public rec2 As New Recordset
    Public rec3 As New Recordset
    Public rec4 As New Recordset
    Public rec5 As New Recordset
    Public rec6 As New Recordset

    ' ID of the chosen formula or constant table, and the help page to show.
    Public value As String
    Public strformName As String
    Public errvalue As String
    ' Input that the calculator's unit button converts, counted from 0.
    Public strnum As String
    Public strUnitsCSV As String
    ' Input texts as the unit button took them, and the converted values.
    Public txt1, txt2, txt3, txt4, txt5, txt6, txt7, txt8 As String
    Public v1, v2, v3, v4, v5, v6, v7, v8 As String
    ' Unit slots of a formula: inputs first, then outputs.
    Public arrUnitID(16) As Long
    Public arrUnitName(16) As String
    Public Z, I, x As Integer
    Public lngColNo As Long
    Public bytCntrIndex As Byte

    Public Sub Main()
        OpenDatabase(System.IO.Path.Combine(Application.StartupPath, "EngCalc.db"))
        Application.Run(New frmMain)
    End Sub

    Public Sub OpenDatabase(ByVal fileName As String)
        con.Open(fileName)
        con1 = New AdoceConnection(fileName)
        con1.Open()
    End Sub
End Module
