' Menu and load handlers for a calculator form that save, clear and explain its input and output
' fields. Saving looks up the tbMain row whose ID matches the shared value and takes the input and
' output counts from its fourth and fifth fields. It then writes each label and text box pair as a
' text report under \My Documents. Clearing empties every input and output box and resets the
' shared strnum and v1 to v8, and loading reuses that handler before hiding the extra controls.
Imports InTheHand.AdoceNet
Imports System.IO
Imports System.Data.Common


Partial Public Class frmFormulaDisp1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the report as an array of lastSlot + 1 lines, then appends it to a file named from
    ''' Fields(2) plus the current second. For example, with 2 inputs and 3 outputs lastSlot is 12.
    ''' Slots 0 to 3 hold the heading, 4 and 5 the inputs, 6 to 8 the Outputs heading, 9 stays empty
    ''' and 10 to 12 hold the outputs, so 13 lines are written.
    ''' </summary>
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        rec4 = New Recordset
        Dim nVals As Integer
        Dim str() As String
        ' Single quotes in value are doubled so the ID stays inside one SQL string literal.
        rec4.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
        ' BOF right after Open means no row matched, so the handler closes the recordset and
        ' returns without writing a file or showing a message.
        If rec4.BOF Then
            rec4.Close()
            Exit Sub
        Else
            ' nVals holds the input count from Fields(3) here and is reused for the output count
            ' later.
            nVals = rec4.Fields(3).Value
            Dim lastSlot As Object
            Dim strrec As Object
            ' Seven plus the zero-based extra slot gives eight fixed slots: four header lines,
            ' three lines around the Outputs heading and one blank slot at count1.
            lastSlot = CInt(rec4.Fields(3).Value) + CInt(rec4.Fields(4).Value) + 7
            ReDim str(lastSlot)
            str(0) = rec4.Fields(2).Value
            str(1) = vbCr
            str(2) = "Inputs"
            str(3) = vbCr
            ' Only counts 0 to 8 match a case, so any other count fills no input slot, and those
            ' slots are written as empty lines. With 0 inputs the Outputs block follows straight
            ' after the Inputs heading.
            Select Case nVals
                Case 0
                Case 1
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                Case 2
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                Case 3
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                Case 4
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                    str(7) = lblValues4.Text & " = " & txtValues4.Text & vbCr
                Case 5
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                    str(7) = lblValues4.Text & " = " & txtValues4.Text & vbCr
                    str(8) = lblValues5.Text & " = " & txtValues5.Text & vbCr
                Case 6
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                    str(7) = lblValues4.Text & " = " & txtValues4.Text & vbCr
                    str(8) = lblValues5.Text & " = " & txtValues5.Text & vbCr
                    str(9) = lblValues6.Text & " = " & txtValues6.Text & vbCr
                Case 7
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                    str(7) = lblValues4.Text & " = " & txtValues4.Text & vbCr
                    str(8) = lblValues5.Text & " = " & txtValues5.Text & vbCr
                    str(9) = lblValues6.Text & " = " & txtValues6.Text & vbCr
                    str(10) = lblValues7.Text & " = " & txtValues7.Text & vbCr
                Case 8
                    str(4) = lblValues1.Text & " = " & txtValues1.Text & vbCr
                    str(5) = lblValues2.Text & " = " & txtValues2.Text & vbCr
                    str(6) = lblValues3.Text & " = " & txtValues3.Text & vbCr
                    str(7) = lblValues4.Text & " = " & txtValues4.Text & vbCr
                    str(8) = lblValues5.Text & " = " & txtValues5.Text & vbCr
                    str(9) = lblValues6.Text & " = " & txtValues6.Text & vbCr
                    str(10) = lblValues7.Text & " = " & txtValues7.Text & vbCr
                    str(11) = lblValues8.Text & " = " & txtValues8.Text & vbCr
            End Select
            ' These indexes follow the last input slot, nVals + 3, so the Outputs heading sits
            ' right after the inputs for any count.
            str(nVals + 4) = vbCr
            str(nVals + 5) = "Outputs"
            str(nVals + 6) = vbCr
            Dim count1 As Object
            ' Slot count1 itself is never assigned, so one empty line separates the Outputs
            ' heading block from the first output at count1 + 1.
            count1 = nVals + 7
            nVals = rec4.Fields(4).Value
            ' The last output lands at count1 + outputs, which equals lastSlot, so the filled output
            ' lines end exactly at the top of the array.
            Select Case nVals
                ' There is no case for 0, so with no outputs the blank slot at count1 is the last
                ' line. As with inputs, counts above 8 fill nothing.
                Case 1
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                Case 2
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                Case 3
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                Case 4
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                    str(count1 + 4) = lblValO4.Text & " = " & txtValOP4.Text & vbCr
                Case 5
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                    str(count1 + 4) = lblValO4.Text & " = " & txtValOP4.Text & vbCr
                    str(count1 + 5) = lblValO5.Text & " = " & txtValOP5.Text & vbCr
                Case 6
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                    str(count1 + 4) = lblValO4.Text & " = " & txtValOP4.Text & vbCr
                    str(count1 + 5) = lblValO5.Text & " = " & txtValOP5.Text & vbCr
                    str(count1 + 6) = lblValO6.Text & " = " & txtValOP6.Text & vbCr
                Case 7
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                    str(count1 + 4) = lblValO4.Text & " = " & txtValOP4.Text & vbCr
                    str(count1 + 5) = lblValO5.Text & " = " & txtValOP5.Text & vbCr
                    str(count1 + 6) = lblValO6.Text & " = " & txtValOP6.Text & vbCr
                    str(count1 + 7) = lblValO7.Text & " = " & txtValOP7.Text & vbCr
                Case 8
                    str(count1 + 1) = lblValO1.Text & " = " & txtValOP1.Text & vbCr
                    str(count1 + 2) = lblValO2.Text & " = " & txtValOP2.Text & vbCr
                    str(count1 + 3) = lblValO3.Text & " = " & txtValOP3.Text & vbCr
                    str(count1 + 4) = lblValO4.Text & " = " & txtValOP4.Text & vbCr
                    str(count1 + 5) = lblValO5.Text & " = " & txtValOP5.Text & vbCr
                    str(count1 + 6) = lblValO6.Text & " = " & txtValOP6.Text & vbCr
                    str(count1 + 7) = lblValO7.Text & " = " & txtValOP7.Text & vbCr
                    str(count1 + 8) = lblValO8.Text & " = " & txtValOP8.Text & vbCr
            End Select
            ' Second(TimeOfDay) appends the current seconds, 0 to 59, so saves of the same record
            ' in the same second of any minute produce the same name.
            strrec = CStr(rec4.Fields(2).Value) & Second(TimeOfDay)
            Dim sw As StreamWriter
            ' Append mode is True, so a save that reuses an existing name adds its lines to the
            ' end of that file instead of replacing it.
            sw = New StreamWriter("\My Documents\" & strrec & ".txt", True)
            ' The loop runs to lastSlot inclusive so the last output slot is written, and every
            ' unfilled slot becomes an empty line.
            For i = 0 To lastSlot
                ' Slots holding vbCr get WriteLine's own line break as well, and unset slots write
                ' as empty lines.
                sw.WriteLine(str(i))
            Next
            MsgBox("File Saved As \My Documents\" + strrec + ".txt", MsgBoxStyle.Information, "EngCalc- CYVELOR Tech")
            sw.Close()
            rec4.Close()
        End If
    End Sub


    ''' <summary>
    ''' Resets the shared strnum and v1 to v8 to Nothing and blanks all eight input and eight output
    ''' boxes, leaving the labels unchanged. Load calls this handler directly, so changes here also
    ''' change the form's starting state.
    ''' </summary>
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        strnum = Nothing
        v1 = Nothing
        v2 = Nothing
        v3 = Nothing
        v4 = Nothing
        v5 = Nothing
        v6 = Nothing
        v7 = Nothing
        v8 = Nothing
        txtValues1.Text = ""
        txtValues2.Text = ""
        txtValues3.Text = ""
        txtValues4.Text = ""
        txtValues5.Text = ""
        txtValues6.Text = ""
        txtValues7.Text = ""
        txtValues8.Text = ""
        txtValOP1.Text = ""
        txtValOP2.Text = ""
        txtValOP3.Text = ""
        txtValOP4.Text = ""
        txtValOP5.Text = ""
        txtValOP6.Text = ""
        txtValOP7.Text = ""
        txtValOP8.Text = ""
    End Sub

    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        strformName = "b"
        Dim helpForm As New frmHelp
        helpForm.LblTitle.Text = "Calculator"
        ' Show is modeless, so each click opens a new help form while this form stays usable.
        helpForm.Show()
    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub


    ''' <summary>
    ''' On load only the tab control stays visible. The extra panel, the list box and the OK and
    ''' cancel picture buttons are hidden, and no conversion of an earlier calculator is kept.
    ''' </summary>
    Private Sub frmFormulaDisp1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        strformName = "b"
        ' Calls the clear handler directly so the form starts with empty boxes and reset shared
        ' values.
        MenuItem3_Click(sender, e)
        Panel4.Visible = False
        lstbox.Visible = False
        butok.Visible = False
        butcnl.Visible = False
        TabControl1.Visible = True
    End Sub
End Class
