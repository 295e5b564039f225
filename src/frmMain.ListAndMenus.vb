' Picking a list item copies its text into lblDisplay through selindex, and the menu items open
' the help, about, new-entry and option forms. mainvalue reads lblDisplay, so it relies on
' selindex having run first, and looks that title up in the database to fill value. When flap is 5
' it searches tbConstMenu before tbMain.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Windows.Forms.DataGrid
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
#Region "global functions"
    ''' <summary>
    ''' Dir returns an empty string when nothing matches, giving False. On Error Resume Next lets a
    ''' failing Dir fall through to the check below, which forces False on any error or an empty
    ''' name. True comes back as -1 because the result is an Integer.
    ''' </summary>
    Public Function FileExists(ByVal sFileName As String) As Integer
        'purpose: to know whether the file is there or not
        On Error Resume Next
        Dim intLen As Integer
        If (Dir(sFileName) <> "") Then
            FileExists = True
            intLen = Len(sFileName)
        Else
            FileExists = False
        End If
        intLen = Len(sFileName)
        If Err.Number <> 0 Or intLen = 0 Then
            FileExists = False
        End If
    End Function
#End Region

#Region "listbox-selected section"
    Private Sub lstMain_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMain.SelectedIndexChanged
        ' Any exception from selindex, such as no item being selected, is swallowed and also skips
        ' the two resets below.
        Try

            Call selindex()


            value = Nothing
            selectedTitle = Nothing

        Catch
        End Try
    End Sub
#End Region


#Region "Menu section"
    Private Sub MenuItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        flap11 = "1"
        strformName = "a"
        Dim i As New frmHelp
        i.LblTitle.Text = "Main Menu"
        i.Show()
    End Sub
    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        flap11 = "1"
        Dim i As New frmAbout

        i.Show()
    End Sub

    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        flap11 = "1"
        Dim i As New frmAbout

        i.Show()
    End Sub

    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        flap11 = "1"
        strformName = "a"
        Dim i As New frmHelp
        i.LblTitle.Text = "Main Menu"
        i.Show()
    End Sub

    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        flap11 = "1"
        Dim i As New frmNew
        i.Show()
        ' The fields are reset after Show, so the new form opens blank with the property prompt.
        i.txtUnitValue.Text = ""
        i.txtValue.Text = ""
        i.cbProperty.Text = "Select a Property"
        i.cbUnit.Items.Clear()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click
        flap11 = "1"
        Dim i As New frmoption
        i.Show()
    End Sub
#End Region
#Region "generating value"



    Private Sub mainvalue()
        flap11 = "1"
        Try
            ' Closing first lets rec2 be reopened whether or not it was left open; the error when
            ' it is already closed is ignored.
            rec2.Close()
        Catch ex As Exception
        End Try

        selectedTitle = Trim(Me.lblDisplay.Text)

        If flap = 5 Then
            ' Single quotes are doubled, so Ohm's Law is sent as 'Ohm''s Law'. The first column of
            ' the first matching row becomes value.
            rec2.Open("select * from tbConstMenu where formtitle ='" & Replace(Trim(selectedTitle), "'", "''") & "'", con)

            If rec2.BOF = False And rec2.EOF = False Then
                value = rec2.Fields(0).Value
                rec2.Close()
            Else
                Try
                    rec2.Close()
                Catch ex As Exception

                End Try


                ' With no tbConstMenu match the lookup falls back to tbMain; if that also finds
                ' nothing, value keeps its earlier content.
                rec2.Open("select * from tbMain where Title ='" & Replace(Trim(selectedTitle), "'", "''") & "'", con)
                If Not rec2.EOF Then value = rec2.Fields(0).Value
                rec2.Close()
            End If

        Else
            rec2.Open("select * from tbMain where Title ='" & Replace(Trim(selectedTitle), "'", "''") & "'", con)
            If Not rec2.EOF Then value = rec2.Fields(0).Value
            rec2.Close()
        End If

    End Sub

#End Region

    Private Sub selindex()
        flap11 = "1"
        Me.lblDisplay.Text = " "
        Me.lblDisplay.Text = Trim(Me.lstMain.SelectedItem.ToString)
        ' Ohm's Law is tested first and does nothing, so it never sets bytCntrIndex, even when
        ' flap is 5.
        If Me.lstMain.SelectedItem.ToString = "Ohm's Law" Then

        ElseIf flap = 5 Then
            bytCntrIndex = 2

        Else

        End If

    End Sub
End Class
