' Handles the main form's Launch button. After checking that an item and a group are chosen, it
' picks the screen for the chosen item and fills it from the connection con. With flap at 5 and a
' short value, the item's tbConstMenu row names a data table and a launch type. A
' FrmConstperiodic, frmHelp or FrmMultiValues is then built, with captions from the table's last
' row and lists from the rows before it, read backward. Other values go to formdisd1 or formdisd2.
' It reads value and flap and sets selection, strformName and the recordsets rec1 and rec4 to
' rec6, all shared across frmMain.
Option Strict Off
Option Explicit On
Imports InTheHand.AdoceNet
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Launch "

    ''' <summary>
    ''' Runs on each click and returns nothing. Its result is a new form opened with Show, which is
    ''' non-modal, so several launches can leave several forms open at the same time.
    ''' </summary>
    Private Sub mainlaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mainlaunch.Click
        ' Any exception raised below, whether from opening a table, reading a field or turning a
        ' field value into text, jumps to the empty Catch at the end. The click then ends without
        ' a message, and a form already shown by then stays open.
        Try
            Dim strLaunchType As String
            Dim strdeftab, strtabname1 As String
            Dim strloopvar1 As String
            Dim formc3, formc As FrmConstperiodic
            Dim formc1 As FrmConstperiodic
            Dim formh As frmHelp
            Dim formh1 As frmHelp
            Dim strchemval1, strchemval2 As String

            ' flap11 is set to 1 before mainvalue() runs, so that call and everything after it see
            ' this value.
            flap11 = 1
            ' value and flap are read only after this call, so the checks below work on whatever
            ' state mainvalue() leaves behind.
            Call mainvalue()


            ' Len treats an unset string as length 0, so both an empty value and a never-assigned
            ' value stop here before any query runs.
            If Len(value) = 0 Then
                MsgBox("No Items Selected", MsgBoxStyle.OKOnly, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If
            ' The group text is trimmed first, so a group box holding only spaces counts as not
            ' selected. The answer to the message box is not read, and either button ends the
            ' click.
            If Len(Trim(Me.cbGroup.Text)) = 0 Then
                MsgBox("Group is not Selected", MsgBoxStyle.OKCancel, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If
            ' When flap = 5, a value shorter than 6 characters is looked up in tbConstMenu and a
            ' longer one, 6 characters included, goes to formdisd2().
            If flap = 5 Then
                ' An empty value was already rejected above, so on this branch value holds 1 to 5
                ' characters and is used as the ID key into tbConstMenu.
                If Len(value) < 6 Then

                    ' rec4 gets a fresh Recordset on each click. Its row stays current through the
                    ' branches below, which read the table name from field 4 more than once.
                    rec4 = New Recordset()
                    ' Each apostrophe in value is doubled so the ID stays a single SQL string
                    ' literal; for example, an ID of A'B is sent as 'A''B'.
                    rec4.Open("select * from tbConstMenu where ID='" & Replace(value, "'", "''") & "'", con)

                    ' Field 7 of the menu row holds the launch type. "p" selects the
                    ' table-specific screens below and "v" the generic multi-value screen; any
                    ' other value falls through both tests and opens nothing.
                    strLaunchType = rec4.Fields(7).Value
                    If strLaunchType = "p" Then

                        formc = New FrmConstperiodic
                        ' Field 4 of the menu row names the data table behind this item. The tests
                        ' that follow pick a layout by comparing tablename with fixed table names.
                        registry.tablename = rec4.Fields(4).Value

                        rec5 = New Recordset
                        ' This rec5 is used only by the emissivity/insulation and property
                        ' branches, and only for the caption in the last row. Each branch reopens
                        ' rec5 on field 4 of the menu row before filling value lists.
                        rec5.Open("select  * from " & tablename, con)
                        ' Emissivity and insulation tables use layout 1: column 0 feeds the name
                        ' list, and columns 1 to 14 feed the value lists cboval0 to cboval13, one
                        ' column each.
                        If tablename = "dbConstEmissivity" Or tablename = "dbConstInsulation" Then
                            ' selection is a shared field recording which layout was built: 1
                            ' here, 3 for the size tables, 2 for the property tables and 0 for the
                            ' generic multi-value screen.
                            selection = 1
                            formc3 = New FrmConstperiodic
                            ' The new form's heading copies the item text shown on the main form.
                            formc3.Label1.Text = lblDisplay.Text
                            formc3.Panel2.Visible = True
                            formc3.lblchem.Visible = True
                            formc3.lbltype.Visible = False
                            formc3.cbochem.Visible = True
                            formc3.cbotype.Visible = False

                            ' The last row of each data table holds the column captions rather
                            ' than data, so the cursor goes there first to read the caption for
                            ' the name list.
                            rec5.MoveLast()
                            ' lblchem shows column 0 of the caption row, which heads the name list
                            ' filled next.
                            formc3.lblchem.Text = rec5.Fields(0).Value
                            strchemval1 = rec5.Fields(0).Name
                            ' A second recordset on the same table lets the name list be walked
                            ' without moving rec5.
                            rec6 = New Recordset
                            rec6.Open("select * from " & tablename, con)

                            ' rec6 is walked from the second-last row back to the first, so the
                            ' caption row is never added and items appear in reverse table order.
                            ' With a single-row table, MovePrevious reaches BOF at once and the
                            ' list stays empty.
                            rec6.MoveLast()
                            rec6.MovePrevious()
                            ' BOF turns true only once MovePrevious has moved past the first row,
                            ' so row 1 is still added before the loop ends.
                            While rec6.BOF = False
                                formc3.cbochem.Items.Add(rec6.Fields(0).Value)
                                rec6.MovePrevious()
                            End While

                            ' Every value label and list is hidden first. The steps below show
                            ' only those with a matching column, so a table with fewer columns
                            ' leaves the rest hidden.
                            formc3.DataGrid1.Visible = False
                            formc3.lblval0.Visible = False
                            formc3.lblval1.Visible = False
                            formc3.lblval2.Visible = False
                            formc3.lblval3.Visible = False
                            formc3.lblval4.Visible = False
                            formc3.lblval5.Visible = False
                            formc3.lblval6.Visible = False
                            formc3.lblval7.Visible = False
                            formc3.lblval8.Visible = False
                            formc3.lblval9.Visible = False
                            formc3.lblval10.Visible = False
                            formc3.lblval11.Visible = False
                            formc3.lblval12.Visible = False
                            formc3.lblval13.Visible = False
                            formc3.cboval0.Visible = False
                            formc3.cboval1.Visible = False
                            formc3.cboval2.Visible = False
                            formc3.cboval3.Visible = False
                            formc3.cboval4.Visible = False
                            formc3.cboval5.Visible = False
                            formc3.cboval6.Visible = False
                            formc3.cboval7.Visible = False
                            formc3.cboval8.Visible = False
                            formc3.cboval9.Visible = False
                            formc3.cboval10.Visible = False
                            formc3.cboval11.Visible = False
                            formc3.cboval12.Visible = False
                            formc3.cboval13.Visible = False
                            ' The table is taken again from field 4 of the menu row and opened
                            ' into two fresh recordsets: rec5 is walked to fill the lists, and
                            ' rec6 stays free to jump back to the caption row.
                            strdeftab = rec4.Fields(4).Value
                            rec5 = New Recordset
                            rec5.Open("select  * from " & strdeftab, con)
                            rec6 = New Recordset
                            rec6.Open("select  * from " & strdeftab, con)
                            ' Fields.Count is stored in a String. Under Option Strict Off, each
                            ' comparison with a number below converts it back to a number, so the
                            ' tests are numeric: 12 columns compare as 12, not as text.
                            strtabname1 = rec5.Fields.Count


                            ' Layout 1 needs at least one value column after the name column. With
                            ' fewer than 2 columns, every value list stays hidden and only the
                            ' name list is filled.
                            If strtabname1 >= 2 Then
                                ' Field 0 is read on the first row, where the new recordset
                                ' starts. If that cell is empty, no value list gets items and
                                ' cboval0 stays hidden, although the captions below still show for
                                ' the remaining columns.
                                If rec5.Fields(0).Value.ToString() <> vbNullString Then
                                    formc3.lblval0.Visible = True
                                    formc3.cboval0.Visible = True
                                    rec5.MoveLast()
                                    ' The caption row supplies lblval0 from column 1, matching
                                    ' cboval0, which lists column 1.
                                    formc3.lblval0.Text = rec5.Fields(1).Value.ToString()
                                    rec5.MoveLast()
                                    rec5.MovePrevious()
                                    ' Each pass adds one row's values to every list that has a
                                    ' column, so all lists stay aligned by row: item n of cboval0
                                    ' and item n of cboval1 come from the same row.
                                    While rec5.BOF = False
                                        formc3.cboval0.Items.Add(rec5.Fields(1).Value)
                                        ' The count guards keep each Fields index in range. With 4
                                        ' columns, for example, columns 1, 2 and 3 fill cboval0,
                                        ' cboval1 and cboval2, and columns 4 and up are never
                                        ' read.
                                        If strtabname1 >= 3 Then formc3.cboval1.Items.Add(rec5.Fields(2).Value)
                                        If strtabname1 >= 4 Then formc3.cboval2.Items.Add(rec5.Fields(3).Value)
                                        If strtabname1 >= 5 Then formc3.cboval3.Items.Add(rec5.Fields(4).Value)
                                        If strtabname1 >= 6 Then formc3.cboval4.Items.Add(rec5.Fields(5).Value)
                                        If strtabname1 >= 7 Then formc3.cboval5.Items.Add(rec5.Fields(6).Value)
                                        If strtabname1 >= 8 Then formc3.cboval6.Items.Add(rec5.Fields(7).Value)
                                        If strtabname1 >= 9 Then formc3.cboval7.Items.Add(rec5.Fields(8).Value)
                                        If strtabname1 >= 10 Then formc3.cboval8.Items.Add(rec5.Fields(9).Value)
                                        If strtabname1 >= 11 Then formc3.cboval9.Items.Add(rec5.Fields(10).Value)
                                        If strtabname1 >= 12 Then formc3.cboval10.Items.Add(rec5.Fields(11).Value)
                                        If strtabname1 >= 13 Then formc3.cboval11.Items.Add(rec5.Fields(12).Value)
                                        If strtabname1 >= 14 Then formc3.cboval12.Items.Add(rec5.Fields(13).Value)
                                        If strtabname1 >= 15 Then formc3.cboval13.Items.Add(rec5.Fields(14).Value)
                                        rec5.MovePrevious()
                                    End While

                                End If
                                ' Captions are set inside their own Try. If one column's caption
                                ' cannot become label text, the later captions are skipped, but
                                ' the form is still shown below.
                                Try
                                    ' Each caption test shows a label and its list together,
                                    ' reading column k+1 of the caption row for lblvalk. MoveLast
                                    ' is repeated before each read, keeping rec6 on the caption
                                    ' row.
                                    If strtabname1 >= 3 Then
                                        rec6.MoveLast()
                                        formc3.lblval1.Visible = True
                                        formc3.cboval1.Visible = True
                                        formc3.lblval1.Text = rec6.Fields(2).Value
                                    End If
                                    If strtabname1 >= 4 Then
                                        rec6.MoveLast()
                                        formc3.lblval2.Visible = True
                                        formc3.cboval2.Visible = True
                                        formc3.lblval2.Text = rec6.Fields(3).Value
                                    End If
                                    If strtabname1 >= 5 Then
                                        rec6.MoveLast()
                                        formc3.lblval3.Visible = True
                                        formc3.cboval3.Visible = True
                                        formc3.lblval3.Text = rec6.Fields(4).Value
                                    End If
                                    If strtabname1 >= 6 Then
                                        rec6.MoveLast()
                                        formc3.lblval4.Visible = True
                                        formc3.cboval4.Visible = True
                                        formc3.lblval4.Text = rec6.Fields(5).Value
                                    End If
                                    If strtabname1 >= 7 Then
                                        rec6.MoveLast()
                                        formc3.lblval5.Visible = True
                                        formc3.cboval5.Visible = True
                                        formc3.lblval5.Text = rec6.Fields(6).Value
                                    End If
                                    If strtabname1 >= 8 Then
                                        rec6.MoveLast()
                                        formc3.lblval6.Visible = True
                                        formc3.cboval6.Visible = True
                                        formc3.lblval6.Text = rec6.Fields(7).Value
                                    End If
                                    If strtabname1 >= 9 Then
                                        rec6.MoveLast()
                                        formc3.lblval7.Visible = True
                                        formc3.cboval7.Visible = True
                                        formc3.lblval7.Text = rec6.Fields(8).Value
                                    End If
                                    If strtabname1 >= 10 Then
                                        rec6.MoveLast()
                                        formc3.lblval8.Visible = True
                                        formc3.cboval8.Visible = True
                                        formc3.lblval8.Text = rec6.Fields(9).Value
                                    End If
                                    If strtabname1 >= 11 Then
                                        rec6.MoveLast()
                                        formc3.lblval9.Visible = True
                                        formc3.cboval9.Visible = True
                                        formc3.lblval9.Text = rec6.Fields(10).Value
                                    End If
                                    If strtabname1 >= 12 Then
                                        rec6.MoveLast()
                                        formc3.lblval10.Visible = True
                                        formc3.cboval10.Visible = True
                                        formc3.lblval10.Text = rec6.Fields(11).Value
                                    End If
                                    If strtabname1 >= 13 Then
                                        rec6.MoveLast()
                                        formc3.lblval11.Visible = True
                                        formc3.cboval11.Visible = True
                                        formc3.lblval11.Text = rec6.Fields(12).Value
                                    End If
                                    If strtabname1 >= 14 Then
                                        rec6.MoveLast()
                                        formc3.lblval12.Visible = True
                                        formc3.cboval12.Visible = True
                                        formc3.lblval12.Text = rec6.Fields(13).Value
                                    End If
                                    If strtabname1 >= 15 Then
                                        rec6.MoveLast()
                                        formc3.lblval13.Visible = True
                                        formc3.cboval13.Visible = True
                                        formc3.lblval13.Text = rec6.Fields(14).Value
                                    End If
                                Catch
                                End Try
                            End If
                            ' The form is shown even when the table had fewer columns than labels,
                            ' with the unused labels and lists left hidden.
                            formc3.Show()
                        ElseIf tablename = "dbConstNPS_DN" Or tablename = "dbConstDRILLSIZ" Then
                            ' The size tables use layout 3: the name, type and chemical controls
                            ' are hidden and no rows are read here.
                            selection = 3
                            formc1 = New FrmConstperiodic
                            formc1.Panel2.Visible = False
                            formc1.cbochem.Visible = False
                            formc1.lblchem.Visible = False
                            formc1.lbltype.Visible = False
                            formc1.cbotype.Visible = False
                            ' Nothing else is set on formc1 before Show; selection already holds
                            ' 3.
                            formc1.Show()
                        ElseIf tablename = "dbConsGalv_Metals" Then
                            ' Both help tables open frmHelp, titled with the main form's item text
                            ' and with a window caption of one space.
                            formh = New frmHelp
                            formh.LblTitle.Text = lblDisplay.Text
                            formh.Text = " "
                            ' strformName is a shared field set before Show that tells the two
                            ' help cases apart: "help1" for this table, "help2" for the next.
                            strformName = "help1"
                            formh.Show()
                        ElseIf tablename = "dbConstAlum_Temper" Then
                            formh1 = New frmHelp
                            formh1.LblTitle.Text = lblDisplay.Text
                            formh1.Text = " "
                            strformName = "help2"
                            ' strformName now holds "help2", so both help cases share frmHelp and
                            ' differ only in this field and the title.
                            formh1.Show()
                        ElseIf tablename = "dbConstMech_Prop_Met_SI" Or _
                         tablename = "dbConstMech_Prop_Non_met_SI" Or _
                         tablename = "dbConstMech_Prop_Met_US" Or _
                         tablename = "dbConstMech_Prop_Non_met_US" Or _
                         tablename = "dbCoef_Of_Friction" Or _
                         tablename = "dbConstPipeTube" Or tablename = "dbConstSolar_Rad" Then
                            ' The property, friction, pipe and solar tables use layout 2, which
                            ' has two name columns: column 0 for the cbochem list and column 1 for
                            ' the type caption. Value columns therefore start at column 2.
                            selection = 2
                            formc = New FrmConstperiodic
                            formc.Label1.Text = lblDisplay.Text
                            formc.Panel2.Visible = True
                            formc.lblchem.Visible = True
                            formc.lbltype.Visible = True
                            formc.cbochem.Visible = True
                            formc.cbotype.Visible = True
                            ' rec5 here is still the recordset opened on tablename above; its last
                            ' row gives the captions for the chem and type lists.
                            rec5.MoveLast()
                            formc.lblchem.Text = rec5.Fields(0).Value
                            formc.lbltype.Text = rec5.Fields(1).Value
                            strchemval1 = rec5.Fields(0).Name
                            rec6 = New Recordset
                            rec6.Open("select * from " & tablename, con)

                            rec6.MoveLast()
                            rec6.MovePrevious()
                            While rec6.BOF = False
                                ' An item is added only when the name differs from the previous
                                ' row's, so runs of equal names collapse: names A, A, B, A read
                                ' from the second-last row upward give the list A, B, A.
                                ' strchemval2 starts unset, which compares as an empty string, so
                                ' the first non-empty name is always added.
                                If strchemval2 <> rec6.Fields(0).Value.ToString() Then
                                    formc.cbochem.Items.Add(rec6.Fields(0).Value)
                                    strchemval2 = rec6.Fields(0).Value.ToString()
                                End If
                                rec6.MovePrevious()
                            End While
                            formc.DataGrid1.Visible = False
                            formc.lblval0.Visible = False
                            formc.lblval1.Visible = False
                            formc.lblval2.Visible = False
                            formc.lblval3.Visible = False
                            formc.lblval4.Visible = False
                            formc.lblval5.Visible = False
                            formc.lblval6.Visible = False
                            formc.lblval7.Visible = False
                            formc.lblval8.Visible = False
                            formc.lblval9.Visible = False
                            formc.lblval10.Visible = False
                            formc.lblval11.Visible = False
                            formc.lblval12.Visible = False
                            formc.lblval13.Visible = False
                            formc.cboval0.Visible = False
                            formc.cboval1.Visible = False
                            formc.cboval2.Visible = False
                            formc.cboval3.Visible = False
                            formc.cboval4.Visible = False
                            formc.cboval5.Visible = False
                            formc.cboval6.Visible = False
                            formc.cboval7.Visible = False
                            formc.cboval8.Visible = False
                            formc.cboval9.Visible = False
                            formc.cboval10.Visible = False
                            formc.cboval11.Visible = False
                            formc.cboval12.Visible = False
                            formc.cboval13.Visible = False
                            ' As in layout 1, two fresh recordsets over the same table keep the
                            ' walk for lists apart from the jumps back to the caption row.
                            strdeftab = rec4.Fields(4).Value
                            rec5 = New Recordset
                            rec5.Open("select  * from " & strdeftab, con)
                            rec6 = New Recordset
                            rec6.Open("select  * from " & strdeftab, con)
                            strtabname1 = rec5.Fields.Count


                            ' Layout 2 needs a value column after the two name columns, so tables
                            ' with fewer than 3 columns show no value labels.
                            If strtabname1 >= 3 Then
                                If rec5.Fields(0).Value.ToString() <> vbNullString Then
                                    formc.lblval0.Visible = True
                                    formc.cboval0.Visible = True
                                    rec5.MoveLast()
                                    ' Captions are offset by two here: lblval0 takes column 2,
                                    ' lblval1 column 3 and so on. A table of 16 columns therefore
                                    ' reaches lblval13 from column 15.
                                    formc.lblval0.Text = rec5.Fields(2).Value
                                    rec5.MoveLast()
                                    rec5.MovePrevious()
                                    Do While rec5.BOF = False
                                        rec5.MovePrevious()
                                    Loop


                                End If
                                ' As in layout 1, a caption that fails to convert skips only the
                                ' remaining captions; formc is still shown below.
                                Try
                                    If strtabname1 >= 4 Then
                                        rec6.MoveLast()
                                        formc.lblval1.Visible = True
                                        formc.cboval1.Visible = True
                                        formc.lblval1.Text = rec6.Fields(3).Value
                                    End If
                                    If strtabname1 >= 5 Then
                                        rec6.MoveLast()
                                        formc.lblval2.Visible = True
                                        formc.cboval2.Visible = True
                                        formc.lblval2.Text = rec6.Fields(4).Value
                                    End If
                                    If strtabname1 >= 6 Then
                                        rec6.MoveLast()
                                        formc.lblval3.Visible = True
                                        formc.cboval3.Visible = True
                                        formc.lblval3.Text = rec6.Fields(5).Value
                                    End If
                                    If strtabname1 >= 7 Then
                                        rec6.MoveLast()
                                        formc.lblval4.Visible = True
                                        formc.cboval4.Visible = True
                                        formc.lblval4.Text = rec6.Fields(6).Value
                                    End If
                                    If strtabname1 >= 8 Then
                                        rec6.MoveLast()
                                        formc.lblval5.Visible = True
                                        formc.cboval5.Visible = True
                                        formc.lblval5.Text = rec6.Fields(7).Value
                                    End If
                                    If strtabname1 >= 9 Then
                                        rec6.MoveLast()
                                        formc.lblval6.Visible = True
                                        formc.cboval6.Visible = True
                                        formc.lblval6.Text = rec6.Fields(8).Value
                                    End If
                                    If strtabname1 >= 10 Then
                                        rec6.MoveLast()
                                        formc.lblval7.Visible = True
                                        formc.cboval7.Visible = True
                                        formc.lblval7.Text = rec6.Fields(9).Value
                                    End If
                                    If strtabname1 >= 11 Then
                                        rec6.MoveLast()
                                        formc.lblval8.Visible = True
                                        formc.cboval8.Visible = True
                                        formc.lblval8.Text = rec6.Fields(10).Value
                                    End If
                                    If strtabname1 >= 12 Then
                                        rec6.MoveLast()
                                        formc.lblval9.Visible = True
                                        formc.cboval9.Visible = True
                                        formc.lblval9.Text = rec6.Fields(11).Value
                                    End If
                                    If strtabname1 >= 13 Then
                                        rec6.MoveLast()
                                        formc.lblval10.Visible = True
                                        formc.cboval10.Visible = True
                                        formc.lblval10.Text = rec6.Fields(12).Value
                                    End If
                                    If strtabname1 >= 14 Then
                                        rec6.MoveLast()
                                        formc.lblval11.Visible = True
                                        formc.cboval11.Visible = True
                                        formc.lblval11.Text = rec6.Fields(13).Value
                                    End If
                                    If strtabname1 >= 15 Then
                                        rec6.MoveLast()
                                        formc.lblval12.Visible = True
                                        formc.cboval12.Visible = True
                                        formc.lblval12.Text = rec6.Fields(14).Value
                                    End If
                                    If strtabname1 >= 16 Then
                                        rec6.MoveLast()
                                        formc.lblval13.Visible = True
                                        formc.cboval13.Visible = True
                                        formc.lblval13.Text = rec6.Fields(15).Value
                                    End If
                                Catch
                                End Try
                            End If
                            ' Only value labels whose columns exist were made visible above, so a
                            ' narrow table opens with the remaining labels and lists hidden.
                            formc.Show()

                        Else
                            ' Any other table under launch type "p" falls back to the generic
                            ' multi-value screen, layout 0, built the same way as for launch type
                            ' "v".
                            selection = 0

                            'For multiple values
                            Dim form1 As New FrmMultiValues
                            ' Both title labels carry the main form's item text.
                            form1.LblTitle.Text = lblDisplay.Text
                            form1.LblTitle1.Text = lblDisplay.Text
                            form1.lblValues1.Visible = False
                            form1.lblValues2.Visible = False
                            form1.lblValues3.Visible = False
                            form1.lblValues4.Visible = False
                            form1.lblValues5.Visible = False
                            form1.lblValues6.Visible = False
                            form1.lblValues7.Visible = False
                            form1.lblValues8.Visible = False
                            form1.lblValues9.Visible = False
                            form1.lblValues10.Visible = False
                            form1.lblValues11.Visible = False
                            form1.lblValues12.Visible = False
                            form1.lblValues13.Visible = False
                            form1.lblValues14.Visible = False
                            form1.cbval0.Visible = False
                            form1.cbval1.Visible = False
                            form1.cbval2.Visible = False
                            form1.cbval3.Visible = False
                            form1.cbval4.Visible = False
                            form1.cbval5.Visible = False
                            form1.cbval6.Visible = False
                            form1.cbval7.Visible = False
                            form1.cbval8.Visible = False
                            form1.cbval9.Visible = False
                            form1.cbval10.Visible = False
                            form1.cbval11.Visible = False
                            form1.cbval12.Visible = False
                            form1.cbval13.Visible = False
                            ' The table named in field 4 of the menu row is opened twice: one
                            ' recordset to walk for list items, one to return to the caption row.
                            strdeftab = rec4.Fields(4).Value
                            rec5 = New Recordset
                            rec5.Open("select  * from " & strdeftab, con)
                            rec6 = New Recordset
                            rec6.Open("select  * from " & strdeftab, con)
                            strtabname1 = rec5.Fields.Count


                            ' The generic screen maps columns one to one: column k fills cbvalk,
                            ' and its caption goes to lblValues(k+1), up to 14 columns. A table of
                            ' 3 columns, for example, shows lblValues1 to lblValues3 and cbval0 to
                            ' cbval2.
                            If strtabname1 >= 1 Then
                                ' If the first row's column 0 is empty, lblValues1 and cbval0 stay
                                ' hidden and no list gets items. The caption steps below still
                                ' show the other columns, with empty lists.
                                If rec5.Fields(0).Value.ToString() <> vbNullString Then
                                    form1.lblValues1.Visible = True
                                    form1.cbval0.Visible = True
                                    rec5.MoveLast()
                                    form1.lblValues1.Text = rec5.Fields(0).Value.ToString()
                                    rec5.MoveLast()
                                    rec5.MovePrevious()
                                    ' As above, rows are read from the second-last back to the
                                    ' first, so the caption row in the last position never becomes
                                    ' a list item.
                                    Do While rec5.BOF = False
                                        form1.cbval0.Items.Add(rec5.Fields(0).Value)
                                        ' Each guard stops at the last existing column; with 2
                                        ' columns, only cbval0 and cbval1 receive items.
                                        If strtabname1 >= 2 Then form1.cbval1.Items.Add(rec5.Fields(1).Value)
                                        If strtabname1 >= 3 Then form1.cbval2.Items.Add(rec5.Fields(2).Value)
                                        If strtabname1 >= 4 Then form1.cbval3.Items.Add(rec5.Fields(3).Value)
                                        If strtabname1 >= 5 Then form1.cbval4.Items.Add(rec5.Fields(4).Value)
                                        If strtabname1 >= 6 Then form1.cbval5.Items.Add(rec5.Fields(5).Value)
                                        If strtabname1 >= 7 Then form1.cbval6.Items.Add(rec5.Fields(6).Value)
                                        If strtabname1 >= 8 Then form1.cbval7.Items.Add(rec5.Fields(7).Value)
                                        If strtabname1 >= 9 Then form1.cbval8.Items.Add(rec5.Fields(8).Value)
                                        If strtabname1 >= 10 Then form1.cbval9.Items.Add(rec5.Fields(9).Value)
                                        If strtabname1 >= 11 Then form1.cbval10.Items.Add(rec5.Fields(10).Value)
                                        If strtabname1 >= 12 Then form1.cbval11.Items.Add(rec5.Fields(11).Value)
                                        If strtabname1 >= 13 Then form1.cbval12.Items.Add(rec5.Fields(12).Value)
                                        If strtabname1 >= 14 Then form1.cbval13.Items.Add(rec5.Fields(13).Value)
                                        rec5.MovePrevious()
                                    Loop


                                End If
                            End If
                            ' Unlike the captions of the two FrmConstperiodic layouts, these steps
                            ' run outside an inner Try. A caption that cannot become label text
                            ' sends the click to the outer Catch, and form1 is never shown.
                            If strtabname1 >= 2 Then
                                rec6.MoveLast()
                                form1.lblValues2.Visible = True
                                form1.cbval1.Visible = True
                                form1.lblValues2.Text = rec6.Fields(1).Value
                            End If
                            If strtabname1 >= 3 Then
                                rec6.MoveLast()
                                form1.lblValues3.Visible = True
                                form1.cbval2.Visible = True
                                form1.lblValues3.Text = rec6.Fields(2).Value
                            End If
                            If strtabname1 >= 4 Then
                                rec6.MoveLast()
                                form1.lblValues4.Visible = True
                                form1.cbval3.Visible = True
                                form1.lblValues4.Text = rec6.Fields(3).Value
                            End If
                            If strtabname1 >= 5 Then
                                rec6.MoveLast()
                                form1.lblValues5.Visible = True
                                form1.cbval4.Visible = True
                                form1.lblValues5.Text = rec6.Fields(4).Value
                            End If
                            If strtabname1 >= 6 Then
                                rec6.MoveLast()
                                form1.lblValues6.Visible = True
                                form1.cbval5.Visible = True
                                form1.lblValues6.Text = rec6.Fields(5).Value
                            End If
                            If strtabname1 >= 7 Then
                                rec6.MoveLast()
                                form1.lblValues7.Visible = True
                                form1.cbval6.Visible = True
                                form1.lblValues7.Text = rec6.Fields(6).Value
                            End If
                            If strtabname1 >= 8 Then
                                rec6.MoveLast()
                                form1.lblValues8.Visible = True
                                form1.cbval7.Visible = True
                                form1.lblValues8.Text = rec6.Fields(7).Value
                            End If
                            If strtabname1 >= 9 Then
                                rec6.MoveLast()
                                form1.lblValues9.Visible = True
                                form1.cbval8.Visible = True
                                form1.lblValues9.Text = rec6.Fields(8).Value
                            End If
                            If strtabname1 >= 10 Then
                                rec6.MoveLast()
                                form1.lblValues10.Visible = True
                                form1.cbval9.Visible = True
                                form1.lblValues10.Text = rec6.Fields(9).Value
                            End If
                            If strtabname1 >= 11 Then
                                rec6.MoveLast()
                                form1.lblValues11.Visible = True
                                form1.cbval10.Visible = True
                                form1.lblValues11.Text = rec6.Fields(10).Value
                            End If
                            If strtabname1 >= 12 Then
                                rec6.MoveLast()
                                form1.lblValues12.Visible = True
                                form1.cbval11.Visible = True
                                form1.lblValues12.Text = rec6.Fields(11).Value
                            End If
                            If strtabname1 >= 13 Then
                                rec6.MoveLast()
                                form1.lblValues13.Visible = True
                                form1.cbval12.Visible = True
                                form1.lblValues13.Text = rec6.Fields(12).Value
                            End If
                            If strtabname1 >= 14 Then
                                rec6.MoveLast()
                                form1.lblValues14.Visible = True
                                form1.cbval13.Visible = True
                                form1.lblValues14.Text = rec6.Fields(13).Value
                            End If
                            ' form1 opens with only the labels and lists that had matching columns
                            ' made visible.
                            form1.Show()
                        End If

                    ElseIf strLaunchType = "v" Then

                        'For multiple values
                        Dim form2 As New FrmMultiValues
                        ' Launch type "v" skips the table-name tests and always builds the generic
                        ' screen from the table in field 4 of the menu row, using the same column
                        ' mapping as the fallback above.
                        form2.LblTitle.Text = lblDisplay.Text
                        form2.LblTitle1.Text = lblDisplay.Text
                        form2.lblValues1.Visible = False
                        form2.lblValues2.Visible = False
                        form2.lblValues3.Visible = False
                        form2.lblValues4.Visible = False
                        form2.lblValues5.Visible = False
                        form2.lblValues6.Visible = False
                        form2.lblValues7.Visible = False
                        form2.lblValues8.Visible = False
                        form2.lblValues9.Visible = False
                        form2.lblValues10.Visible = False
                        form2.lblValues11.Visible = False
                        form2.lblValues12.Visible = False
                        form2.lblValues13.Visible = False
                        form2.lblValues14.Visible = False
                        form2.cbval0.Visible = False
                        form2.cbval1.Visible = False
                        form2.cbval2.Visible = False
                        form2.cbval3.Visible = False
                        form2.cbval4.Visible = False
                        form2.cbval5.Visible = False
                        form2.cbval6.Visible = False
                        form2.cbval7.Visible = False
                        form2.cbval8.Visible = False
                        form2.cbval9.Visible = False
                        form2.cbval10.Visible = False
                        form2.cbval11.Visible = False
                        form2.cbval12.Visible = False
                        form2.cbval13.Visible = False
                        ' rec5 walks rows for list items and rec6 returns to the caption row; both
                        ' are opened on the table named by the menu row.
                        strdeftab = rec4.Fields(4).Value
                        rec5 = New Recordset
                        rec5.Open("select  * from " & strdeftab, con)
                        rec6 = New Recordset
                        rec6.Open("select  * from " & strdeftab, con)
                        strtabname1 = rec5.Fields.Count


                        ' Column k fills cbvalk, and its caption from the last row goes to
                        ' lblValues(k+1); a 14-column table uses every label and list.
                        If strtabname1 >= 1 Then
                            If rec5.Fields(0).Value.ToString() <> vbNullString Then
                                form2.lblValues1.Visible = True
                                form2.cbval0.Visible = True
                                rec5.MoveLast()
                                ' The caption is assigned without ToString; with Option Strict
                                ' Off, the field value is converted to text implicitly.
                                form2.lblValues1.Text = rec5.Fields(0).Value
                                rec5.MoveLast()
                                rec5.MovePrevious()
                                ' The loop starts at the second-last row and runs while BOF is
                                ' false. With 5 rows, rows 4, 3, 2 and 1 are added in that order,
                                ' and row 5 stays the caption.
                                Do While rec5.BOF = False
                                    form2.cbval0.Items.Add(rec5.Fields(0).Value)
                                    If strtabname1 >= 2 Then form2.cbval1.Items.Add(rec5.Fields(1).Value)
                                    If strtabname1 >= 3 Then form2.cbval2.Items.Add(rec5.Fields(2).Value)
                                    If strtabname1 >= 4 Then form2.cbval3.Items.Add(rec5.Fields(3).Value)
                                    If strtabname1 >= 5 Then form2.cbval4.Items.Add(rec5.Fields(4).Value)
                                    If strtabname1 >= 6 Then form2.cbval5.Items.Add(rec5.Fields(5).Value)
                                    If strtabname1 >= 7 Then form2.cbval6.Items.Add(rec5.Fields(6).Value)
                                    If strtabname1 >= 8 Then form2.cbval7.Items.Add(rec5.Fields(7).Value)
                                    If strtabname1 >= 9 Then form2.cbval8.Items.Add(rec5.Fields(8).Value)
                                    If strtabname1 >= 10 Then form2.cbval9.Items.Add(rec5.Fields(9).Value)
                                    If strtabname1 >= 11 Then form2.cbval10.Items.Add(rec5.Fields(10).Value)
                                    If strtabname1 >= 12 Then form2.cbval11.Items.Add(rec5.Fields(11).Value)
                                    If strtabname1 >= 13 Then form2.cbval12.Items.Add(rec5.Fields(12).Value)
                                    If strtabname1 >= 14 Then form2.cbval13.Items.Add(rec5.Fields(13).Value)
                                    rec5.MovePrevious()
                                Loop

                            End If
                        End If
                        ' These captions also sit outside an inner Try, so one failing conversion
                        ' ends the click at the outer Catch before form2.Show.
                        If strtabname1 >= 2 Then
                            rec6.MoveLast()
                            form2.lblValues2.Visible = True
                            form2.cbval1.Visible = True
                            form2.lblValues2.Text = rec6.Fields(1).Value
                        End If
                        If strtabname1 >= 3 Then
                            rec6.MoveLast()
                            form2.lblValues3.Visible = True
                            form2.cbval2.Visible = True
                            form2.lblValues3.Text = rec6.Fields(2).Value
                        End If
                        If strtabname1 >= 4 Then
                            rec6.MoveLast()
                            form2.lblValues4.Visible = True
                            form2.cbval3.Visible = True
                            form2.lblValues4.Text = rec6.Fields(3).Value
                        End If
                        If strtabname1 >= 5 Then
                            rec6.MoveLast()
                            form2.lblValues5.Visible = True
                            form2.cbval4.Visible = True
                            form2.lblValues5.Text = rec6.Fields(4).Value
                        End If
                        If strtabname1 >= 6 Then
                            rec6.MoveLast()
                            form2.lblValues6.Visible = True
                            form2.cbval5.Visible = True
                            form2.lblValues6.Text = rec6.Fields(5).Value
                        End If
                        If strtabname1 >= 7 Then
                            rec6.MoveLast()
                            form2.lblValues7.Visible = True
                            form2.cbval6.Visible = True
                            form2.lblValues7.Text = rec6.Fields(6).Value
                        End If
                        If strtabname1 >= 8 Then
                            rec6.MoveLast()
                            form2.lblValues8.Visible = True
                            form2.cbval7.Visible = True
                            form2.lblValues8.Text = rec6.Fields(7).Value
                        End If
                        If strtabname1 >= 9 Then
                            rec6.MoveLast()
                            form2.lblValues9.Visible = True
                            form2.cbval8.Visible = True
                            form2.lblValues9.Text = rec6.Fields(8).Value
                        End If
                        If strtabname1 >= 10 Then
                            rec6.MoveLast()
                            form2.lblValues10.Visible = True
                            form2.cbval9.Visible = True
                            form2.lblValues10.Text = rec6.Fields(9).Value
                        End If
                        If strtabname1 >= 11 Then
                            rec6.MoveLast()
                            form2.lblValues11.Visible = True
                            form2.cbval10.Visible = True
                            form2.lblValues11.Text = rec6.Fields(10).Value
                        End If
                        If strtabname1 >= 12 Then
                            rec6.MoveLast()
                            form2.lblValues12.Visible = True
                            form2.cbval11.Visible = True
                            form2.lblValues12.Text = rec6.Fields(11).Value
                        End If
                        If strtabname1 >= 13 Then
                            rec6.MoveLast()
                            form2.lblValues13.Visible = True
                            form2.cbval12.Visible = True
                            form2.lblValues13.Text = rec6.Fields(12).Value
                        End If
                        If strtabname1 >= 14 Then
                            rec6.MoveLast()
                            form2.lblValues14.Visible = True
                            form2.cbval13.Visible = True
                            form2.lblValues14.Text = rec6.Fields(13).Value
                        End If
                        ' form2 is shown non-modally, so control returns to the main form right
                        ' away.
                        form2.Show()
                    End If

                ElseIf Len(value) >= 6 Then
                    ' Values of 6 characters or more go to formdisd2() without the tbConstMenu
                    ' lookup.
                    Call formdisd2()
                End If
            Else

                ' Here the length of the stored ID in field 0 of tbMain picks the screen, not the
                ' length of value. An ID of exactly 6 characters goes to formdisd2(), as on the
                ' flap = 5 path.
                rec1.Open("select * from tbMain where ID =  '" & Replace(value, "'", "''") & "'", con)
                ' Field 0 of the matched tbMain row is turned into a string before its length is
                ' measured.
                strloopvar1 = rec1.Fields(0).Value.ToString()
                ' The stored ID's length picks the screen: a stored ID of 5 characters goes to
                ' formdisd1, and one of 8 goes to formdisd2.
                If Len(strloopvar1) < 6 Then
                    Call formdisd1()
                Else
                    Call formdisd2()
                End If
                ' rec1 is opened on an existing object rather than a new Recordset, so it is
                ' closed here, ready for the next click's Open.
                rec1.Close()

            End If
        Catch
        End Try
    End Sub

#End Region

End Class
