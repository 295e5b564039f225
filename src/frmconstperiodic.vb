' Shows rows of a table named at run time in one of three modes chosen by registry.selection. In
' mode 3 the load handler fills a grid with the whole table. In mode 2, choosing an entry in
' cbochem runs a query for the rows whose first column equals that entry and fills cbotype and the
' fourteen value lists side by side, one item per row, so item n in every list comes from row n.
' Picking an item in cbotype or any value list then stores its index in count and method selects
' that index in all of them; mode 1 does the same through count1 and method1, with cbochem in
' place of cbotype. Focusing a list that has text writes its caption and value into Label1.
#Region " Option Statements "

Option Explicit On

#End Region

#Region " Imports "
Imports System.ComponentModel

Imports InTheHand.AdoceNet
Imports InTheHand.Data.Adoce
#End Region

Public Class FrmConstperiodic
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Index chosen in cbotype or, outside mode 1, in a value list, kept as text until method
    ''' converts it back; method reads it to select the same row in every list.
    ''' </summary>
    Private count As String
    ''' <summary>
    ''' Index chosen in mode 1 in cbochem or a value list, kept as text for method1 to apply to
    ''' cbochem and every value list.
    ''' </summary>
    Private count1 As String
    '....code for conn connection is stored in module2...

    Public Sub New()
        InitializeComponent()
    End Sub

#Region "functions"

    ''' <summary>
    ''' In mode 2 a new chem choice rebuilds the type and value lists from the database; in mode 1
    ''' it only moves every value list to the chosen index. Any other mode does nothing here.
    ''' </summary>
    Private Sub cbochem_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbochem.SelectedIndexChanged


        If registry.selection = 2 Then
            Try
                Dim selname As String
                Dim mylist As String

                Panel2.Visible = True
                cbochem.Visible = True
                lblchem.Visible = True

                cbotype.Visible = True
                lbltype.Visible = True
                ' The chosen item's text becomes the value the query below filters on.
                selname = cbochem.SelectedItem.ToString
                rec1 = New Recordset
                '.... for opening the table .....
                rec1.Open("select * from " & registry.tablename, con)
                ' Whatever the first column is called, it is treated as the key column, and rec2
                ' keeps only the rows whose key equals the chosen text exactly.
                mylist = rec1.Fields(0).Name ' field name
                'Open a recordset..where tablename is fetched through the vb controls
                rec2 = New Recordset
                ' Doubling apostrophes keeps the chosen text as one SQL literal: a choice of a'b
                ' gives the condition = 'a''b'.
                rec2.Open("select * from " & registry.tablename & " where " & mylist & " = '" & selname.Replace("'", "''") & "'", con)
                ' rec1 is moved to its last row, so the lbltype caption set below is field 1 of
                ' the table's last record, not of a matching row.
                rec1.MoveLast()

                ' The lists are emptied before the loop; otherwise items from the previous chem
                ' choice would stay in front of the new ones and item n would no longer belong to
                ' row n of rec2.
                clsfunc()
                lbltype.Text = CType(rec1.Fields(1).Value, String)

                ' Every list gets one item per matching row in the same pass, which is the
                ' alignment method and method1 depend on. With no matching row, all fifteen lists
                ' stay empty.
                While Not rec2.EOF

                    cbotype.Items.Add(rec2.Fields(1).Value)

                    ' Add data to list control on Form1.
                    cboval0.Items.Add(rec2.Fields(2).Value)
                    ' Fields 2 to 15 go in order to cboval0 to cboval13, so rows need at least
                    ' sixteen fields. A missing field throws inside the loop, the Catch ends the
                    ' rebuild, and the lists filled before it in that row are one item longer than
                    ' the rest.
                    cboval1.Items.Add(rec2.Fields(3).Value)
                    cboval2.Items.Add(rec2.Fields(4).Value)
                    cboval3.Items.Add(rec2.Fields(5).Value)
                    cboval4.Items.Add(rec2.Fields(6).Value)
                    cboval5.Items.Add(rec2.Fields(7).Value)
                    cboval6.Items.Add(rec2.Fields(8).Value)
                    cboval7.Items.Add(rec2.Fields(9).Value)
                    cboval8.Items.Add(rec2.Fields(10).Value)
                    cboval9.Items.Add(rec2.Fields(11).Value)
                    cboval10.Items.Add(rec2.Fields(12).Value)
                    cboval11.Items.Add(rec2.Fields(13).Value)
                    cboval12.Items.Add(rec2.Fields(14).Value)
                    cboval13.Items.Add(rec2.Fields(15).Value)

                    rec2.MoveNext()

                End While

                rec1.Close()
                rec2.Close()
            Catch
            End Try
        End If
        If registry.selection = 1 Then
            Try
                ' SelectedIndex is -1 when nothing is chosen; that value passes through count1,
                ' and method1 then clears the selection of every value list as well.
                count1 = Me.cbochem.SelectedIndex.ToString
                method1()
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Empties cbotype and the fourteen value lists but not cbochem, so the chem entry that started
    ''' the rebuild stays selected.
    ''' </summary>
    Private Sub clsfunc()
        Try

            cbotype.Items.Clear()
            cboval0.Items.Clear()
            cboval1.Items.Clear()
            cboval2.Items.Clear()
            cboval3.Items.Clear()
            cboval4.Items.Clear()
            cboval5.Items.Clear()
            cboval6.Items.Clear()
            cboval7.Items.Clear()
            cboval8.Items.Clear()
            cboval9.Items.Clear()
            cboval10.Items.Clear()
            cboval11.Items.Clear()
            cboval12.Items.Clear()
            cboval13.Items.Clear()
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' cbotype drives method in every mode, while the value-list handlers check registry.selection
    ''' first. Example: choosing the third type sets count to "2", and method selects item 2 in each
    ''' value list, showing that row's fourteen fields.
    ''' </summary>
    Private Sub cbotype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbotype.SelectedIndexChanged
        Try
            count = Me.cbotype.SelectedIndex.ToString
            method()
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' In mode 1, each value list drives cbochem and its siblings through method1. In any other
    ''' mode it drives cbotype and its siblings through method. The cboval1 to cboval13 handlers
    ''' follow the same pattern.
    ''' </summary>
    Private Sub cboval0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval0.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval0.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval0.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval1.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval1.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval1.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval2.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval2.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval2.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval3.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval3.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval3.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval4.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval4.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval4.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval5.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval5.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval5.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval6.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval6.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval6.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval7_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval7.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval7.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval7.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval8_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval8.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval8.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval8.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval9_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval9.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval9.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval9.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval10_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval10.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval10.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval10.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval11_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval11.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval11.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval11.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    Private Sub cboval12_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval12.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval12.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval12.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same as method1, but it drives cbotype instead of cbochem, and cboval0 to cboval13 from
    ''' count. The same rules apply for -1 and for an index out of range.
    ''' </summary>
    Private Sub method()
        Try
            cbotype.SelectedIndex = CInt(count)
            cboval0.SelectedIndex = CInt(count)
            cboval1.SelectedIndex = CInt(count)
            cboval2.SelectedIndex = CInt(count)
            cboval3.SelectedIndex = CInt(count)
            cboval4.SelectedIndex = CInt(count)
            cboval5.SelectedIndex = CInt(count)
            cboval6.SelectedIndex = CInt(count)
            cboval7.SelectedIndex = CInt(count)
            cboval8.SelectedIndex = CInt(count)
            cboval9.SelectedIndex = CInt(count)
            cboval10.SelectedIndex = CInt(count)
            cboval11.SelectedIndex = CInt(count)
            cboval12.SelectedIndex = CInt(count)
            cboval13.SelectedIndex = CInt(count)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' Moves cbochem and all fourteen value lists to the index held in count1. An index of -1
    ''' clears each selection. An index at or past a list's item count throws, and because one Try
    ''' covers all fifteen assignments, every list after the failing one keeps its old selection.
    ''' Example: with count1 "5", where cbochem and cboval0 to cboval3 hold at least six items but
    ''' cboval4 holds three, the first five lists move to item 5 and cboval4 to cboval13 stay where
    ''' they were.
    ''' </summary>
    Private Sub method1()
        Try
            ' Setting SelectedIndex can raise the SelectedIndexChanged handler of the list being
            ' set, which stores the same index and calls back into this method or method, so a
            ' nested call only repeats an index already chosen.
            cbochem.SelectedIndex = CInt(count1)
            cboval0.SelectedIndex = CInt(count1)
            cboval1.SelectedIndex = CInt(count1)
            cboval2.SelectedIndex = CInt(count1)
            cboval3.SelectedIndex = CInt(count1)
            cboval4.SelectedIndex = CInt(count1)
            cboval5.SelectedIndex = CInt(count1)
            cboval6.SelectedIndex = CInt(count1)
            cboval7.SelectedIndex = CInt(count1)
            cboval8.SelectedIndex = CInt(count1)
            cboval9.SelectedIndex = CInt(count1)
            cboval10.SelectedIndex = CInt(count1)
            cboval11.SelectedIndex = CInt(count1)
            cboval12.SelectedIndex = CInt(count1)
            cboval13.SelectedIndex = CInt(count1)
        Catch

        End Try
    End Sub

    ''' <summary>
    ''' When cbotype holds text, Label1 shows the lbltype caption and the value joined by " = ", so
    ''' caption A with value B gives "A = B". An empty list leaves Label1 as it was.
    ''' </summary>
    Private Sub cbotype_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbotype.GotFocus
        If Len(cbotype.Text) > 0 Then
            Label1.Text = lbltype.Text + " = " + cbotype.Text
            cbotype.Focus()
        End If
    End Sub


#End Region

#Region "form load"

    ''' <summary>
    ''' The mode checks are separate Ifs, but only one can match. In mode 1 the form opens with its
    ''' controls' initial visibility.
    ''' </summary>
    Private Sub FrmConstperiodic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If registry.selection = 3 Then

            DataGrid1.Visible = True
            ' The grid reads the table through con1, not the con the recordsets in the chem
            ' handler use.
            Dim ad As New AdoceDataAdapter("select  * from " & registry.tablename, con1)
            ' The table name given to Fill and the one passed to Tables() must match exactly,
            ' brackets included; otherwise the lookup returns Nothing and the grid binds to no
            ' table.
            Dim ds As New Data.DataSet("[" & "tbl_Category" & "]")
            ad.Fill(ds, "[" & "tbl_Category" & "]")
            DataGrid1.DataSource = ds.Tables("[" & "tbl_Category" & "]")

        End If
        ' Mode 2 only shows the panel and the chem and type controls here; the query that fills
        ' the type and value lists runs later, in cbochem_SelectedIndexChanged.
        If registry.selection = 2 Then

            Panel2.Visible = True
            cbochem.Visible = True
            lblchem.Visible = True
            cbotype.Visible = True
            lbltype.Visible = True

        End If
    End Sub

#End Region

    Private Sub TabPage1_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPage1.EnabledChanged

    End Sub

    Private Sub DataGrid1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DataGrid1.Click

    End Sub

    Private Sub cboval13_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboval13.SelectedIndexChanged
        If registry.selection = 1 Then
            Try
                count1 = Me.cboval13.SelectedIndex.ToString
                method1()
            Catch

            End Try
        Else
            Try
                count = Me.cboval13.SelectedIndex.ToString
                method()
            Catch

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same caption and value pattern as the cbotype handler, using lblchem, here wrapped in a Try.
    ''' </summary>
    Private Sub cbochem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbochem.GotFocus
        Try
            If Len(cbochem.Text) > 0 Then
                Label1.Text = lblchem.Text + " = " + cbochem.Text
                cbochem.Focus()
            End If
        Catch

        End Try
    End Sub
    ''' <summary>
    ''' Each value list pairs with the label of the same number, so cboval0 writes lblval0's caption
    ''' and cboval13 writes lblval13's.
    ''' </summary>
    Private Sub cboval0_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval0.GotFocus
        Try
            If Len(cboval0.Text) > 0 Then
                Label1.Text = lblval0.Text + " = " + cboval0.Text
                cboval0.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval1.GotFocus
        Try
            If Len(cboval1.Text) > 0 Then
                Label1.Text = lblval1.Text + " = " + cboval1.Text
                cboval1.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval10.GotFocus
        Try
            If Len(cboval10.Text) > 0 Then
                Label1.Text = lblval10.Text + " = " + cboval10.Text
                cboval10.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval11.GotFocus
        Try
            If Len(cboval11.Text) > 0 Then
                Label1.Text = lblval11.Text + " = " + cboval11.Text
                cboval11.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval12_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval12.GotFocus
        Try
            If Len(cboval12.Text) > 0 Then
                Label1.Text = lblval12.Text + " = " + cboval12.Text
                cboval12.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval13_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval13.GotFocus
        Try
            If Len(cboval13.Text) > 0 Then
                Label1.Text = lblval13.Text + " = " + cboval13.Text
                cboval13.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval2.GotFocus
        Try
            If Len(cboval2.Text) > 0 Then
                Label1.Text = lblval2.Text + " = " + cboval2.Text
                cboval2.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval3.GotFocus
        Try
            If Len(cboval3.Text) > 0 Then
                Label1.Text = lblval3.Text + " = " + cboval3.Text
                cboval3.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval4.GotFocus
        Try
            If Len(cboval4.Text) > 0 Then
                Label1.Text = lblval4.Text + " = " + cboval4.Text
                cboval4.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval5.GotFocus
        Try
            If Len(cboval5.Text) > 0 Then
                Label1.Text = lblval5.Text + " = " + cboval5.Text
                cboval5.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval6.GotFocus
        Try
            If Len(cboval6.Text) > 0 Then
                Label1.Text = lblval6.Text + " = " + cboval6.Text
                cboval6.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval7.GotFocus
        Try
            If Len(cboval7.Text) > 0 Then
                Label1.Text = lblval7.Text + " = " + cboval7.Text
                cboval7.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval8.GotFocus
        Try
            If Len(cboval8.Text) > 0 Then
                Label1.Text = lblval8.Text + " = " + cboval8.Text
                cboval8.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub cboval9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboval9.GotFocus
        Try
            If Len(cboval9.Text) > 0 Then
                Label1.Text = lblval9.Text + " = " + cboval9.Text
                cboval9.Focus()
            End If
        Catch

        End Try
    End Sub

    Private Sub FrmConstperiodic_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing
        '....closes the form....
        Me.Close()
    End Sub
End Class
