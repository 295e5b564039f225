' Handles the main form's launch button by opening a lookup form for the chosen constant item.
' After checking that an item and a group are chosen, it finds the item's row in tbConstMenu,
' takes the data table name from column 4 and the item kind from column 7, and fills labelled
' drop-down lists from that table's columns. Every data table is read the same way: the last
' record supplies the headings, and the other records are walked backwards from the second-to-last
' to the start to fill the lists. Work is shared with other code through registry.tablename,
' registry.selection and frmMain fields such as value, flap11, flap, con and rec4 to rec6.
Imports System.Drawing.Image
Imports System.Data.OleDb
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports InTheHand.AdoceNet
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds and shows at most one form per click. Which form appears, and which column offset
    ''' feeds its lists, depends on the item kind in tbConstMenu column 7 and, for kind "p", on the
    ''' table name. Nothing happens past the two input checks unless flap is 5.
    ''' </summary>
    Private Sub cmdLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLaunch.Click
        ' Any exception anywhere below jumps to the empty Catch at the end, so the click ends with
        ' no message. A form that was built but not yet shown stays hidden.
        Try
            Dim flag1 As String
            Dim table As String
            Dim i As String
            Dim i1 As String
            Dim i11 As String
            Dim i2 As String
            Dim i3 As String
            Dim i4 As String

            ' flap11 is set before either input check, so it stays 1 even when the handler exits
            ' at a check.
            flap11 = 1
            ' The display label is measured without trimming, so text made only of spaces passes
            ' this check. The group check below trims first.
            If Len(lblDisplay.Text) = 0 Then
                MsgBox("No Items Selected", MsgBoxStyle.OkOnly, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If
            ' With no selection, SelectedValue is Nothing and ToString throws. The outer Catch
            ' then ends the click silently. The text is kept in the shared field value and used as
            ' the tbConstMenu key.
            value = lstMain.SelectedValue.ToString

            ' Trim makes a group text of only spaces count as empty, so "   " is rejected here.
            If Len(Trim(cbGroup.Text)) = 0 Then
                MsgBox("Group is not Selected", MsgBoxStyle.OkCancel, "EngCalc - CYVELOR Tech")
                Exit Sub
            End If
            ' All lookup work is gated on the shared flap being 5. For any other value the click
            ' only sets flap11 and runs the checks.
            If flap = 5 Then
                rec4 = New Recordset
                ' Single quotes in the key are doubled so the literal stays intact. For example,
                ' ID ab'c is sent as ID='ab''c'. rec4 stays open and is read again further down
                ' for column 4.
                rec4.Open("select * from tbConstMenu where ID='" & Replace(value, "'", "''") & "'", con)
                ' Column 7 of the first matching row decides the path. "p" leads to the table-name
                ' tests below and "v" leads to the generic multi-value form. Any other value shows
                ' nothing.
                flag1 = rec4.Fields(7).Value
                'Compare Item Type. "p" Means Single Parameter, "v" Means Multi_Parameter
                If flag1 = "p" Then
                    ' This form only gets its caption here. Each "p" path below creates and shows
                    ' its own FrmConstperiodic or FrmMultiValues.
                    Dim frm As New FrmConstperiodic
                    frm.Label1.Text = lblDisplay.Text
                    ' registry.tablename is the shared name every FrmConstperiodic path relies on.
                    ' It is set before any branch, so it holds the new table even for the generic
                    ' multi-value fallback.
                    registry.tablename = rec4.Fields(4).Value
                    rec5 = New Recordset
                    ' This first cursor on the data table is used only to read the heading row for
                    ' the chemical and type captions. The list-filling code reopens the table.
                    rec5.Open("select  * from " & registry.tablename, con)
                    MsgBox(registry.tablename)
                    ' Emissivity and insulation tables use selection 1: column 0 fills the
                    ' chemical list and columns 1 to 14 fill the value lists.
                    If registry.tablename = "dbConstEmissivity" Or registry.tablename = "dbConstInsulation" Then
                        ' registry.selection tells the periodic form which layout was chosen: 1
                        ' here, 3 for grouped tables, 2 for the mechanical-property group.
                        registry.selection = 1
                        'Show Label and Combobox For Chemical Compound Selection
                        MsgBox("z")
                        ' frm2 is the form that is actually shown in this branch. Its chemical
                        ' panel and both chemical and type controls are made visible before any
                        ' data is loaded.
                        Dim frm2 As New FrmConstperiodic
                        frm2.Panel2.Visible = True
                        frm2.lblchem.Visible = True
                        frm2.lbltype.Visible = True
                        frm2.cbochem.Visible = True

                        frm2.cbotype.Visible = True
                        ' The last record holds the column captions, so MoveLast puts the cursor
                        ' on the heading row before the chemical and type label texts are read.
                        rec5.MoveLast()
                        ' Both captions come from the heading row: column 0 names the chemical
                        ' list and column 1 the type list. An Object value is converted to String
                        ' implicitly on assignment.
                        frm2.lblchem.Text = rec5.Fields(0).Value
                        frm2.lbltype.Text = rec5.Fields(1).Value

                        i1 = rec5.Fields(0).Name

                        Dim chem As String

                        ' A fresh cursor is opened so the chemical scan can walk the whole table
                        ' backwards without disturbing rec5.
                        rec6 = New Recordset
                        rec6.Open("select * from " & registry.tablename, con)

                        ' MoveLast then MovePrevious starts the scan on the second-to-last record,
                        ' which skips the heading row. With a single-record table the cursor
                        ' reaches BOF at once and the chemical list stays empty.
                        rec6.MoveLast()

                        rec6.MovePrevious()

                        ' Records are visited from the end toward the start, so the list shows
                        ' chemicals in reverse table order. For records R1, R2, R3 (R3 the
                        ' heading), R2 is added before R1.
                        While rec6.BOF <> True

                            ' Only a change from the previous value adds an item, so runs of equal
                            ' names collapse but a name that returns later is added again. Scanned
                            ' values A, A, B, A give the items A, B, A. chem starts as Nothing,
                            ' which compares equal to an empty string, so an empty first name is
                            ' not added.
                            If chem <> rec6.Fields(0).Value.ToString Then
                                frm2.cbochem.Items.Add(rec6.Fields(0).Value)
                                chem = rec6.Fields(0).Value.ToString
                            End If
                            rec6.MovePrevious()
                        End While

                        'Hiding Data Grid Control
                        frm2.DataGrid1.Visible = False
                        ' Every value label and list starts hidden. Only those whose column exists
                        ' are shown again below, so a narrow table leaves the rest invisible.
                        frm2.lblval0.Visible = False
                        frm2.lblval1.Visible = False
                        frm2.lblval2.Visible = False
                        frm2.lblval3.Visible = False
                        frm2.lblval4.Visible = False
                        frm2.lblval5.Visible = False
                        frm2.lblval6.Visible = False
                        frm2.lblval7.Visible = False
                        frm2.lblval8.Visible = False
                        frm2.lblval9.Visible = False
                        frm2.lblval10.Visible = False
                        frm2.lblval11.Visible = False
                        frm2.lblval12.Visible = False
                        frm2.lblval13.Visible = False
                        frm2.cboval0.Visible = False
                        frm2.cboval1.Visible = False
                        frm2.cboval2.Visible = False
                        frm2.cboval3.Visible = False
                        frm2.cboval4.Visible = False
                        frm2.cboval5.Visible = False
                        frm2.cboval6.Visible = False
                        frm2.cboval7.Visible = False
                        frm2.cboval8.Visible = False
                        frm2.cboval9.Visible = False
                        frm2.cboval10.Visible = False
                        frm2.cboval11.Visible = False
                        frm2.cboval12.Visible = False
                        frm2.cboval13.Visible = False

                        ' table is the same name as registry.tablename, but new cursors are opened
                        ' so that rec5 starts on the first record for the emptiness test and rec6
                        ' can be parked on the heading row.
                        table = rec4.Fields(4).Value
                        rec5 = New Recordset
                        rec5.Open("select  * from " & table, con)

                        rec6 = New Recordset
                        rec6.Open("select  * from " & table, con)

                        ' The field count is stored as text and turned back into a number by each
                        ' CDbl below. For example, a 4-column table gives "4", and CDbl yields 4.
                        i2 = rec5.Fields.Count

                        ' At least two columns are needed because column 0 belongs to the chemical
                        ' list and the first value list reads column 1.
                        If CDbl(i2) >= 2 Then
                            ' This runs on the first record of the fresh cursor. A null or empty
                            ' column 0 gives an empty string, which equals Nothing here, so the
                            ' whole list fill is skipped and cboval0 stays hidden.
                            If rec5.Fields(0).Value.ToString <> Nothing Then
                                frm2.lblval0.Visible = True
                                frm2.cboval0.Visible = True
                                ' The heading for the first value list is column 1 of the last
                                ' record.
                                rec5.MoveLast()
                                frm2.lblval0.Text = rec5.Fields(1).Value

                                rec5.MoveLast()

                                ' Stepping back from the last record excludes the heading row from
                                ' the list items, exactly as in the chemical scan.
                                rec5.MovePrevious()


                                ' Column j + 1 of each data row goes into cboval j, for j from 0
                                ' to 13, while j + 1 is below the column count, as its heading
                                ' does. Columns from 15 up never reach a list.
                                While rec5.BOF <> True

                                    ' Each pass adds one item to every list whose column exists,
                                    ' so all active lists get the same item count in the same
                                    ' reverse row order. With 4 columns, the lists cboval0 to
                                    ' cboval2 get columns 1 to 3 of each data row.
                                    frm2.cboval0.Items.Add(rec5.Fields(1).Value)
                                    If CDbl(i2) >= 3 Then frm2.cboval1.Items.Add(rec5.Fields(2).Value)
                                    If CDbl(i2) >= 4 Then frm2.cboval2.Items.Add(rec5.Fields(3).Value)
                                    If CDbl(i2) >= 5 Then frm2.cboval3.Items.Add(rec5.Fields(4).Value)
                                    If CDbl(i2) >= 6 Then frm2.cboval4.Items.Add(rec5.Fields(5).Value)
                                    If CDbl(i2) >= 7 Then frm2.cboval5.Items.Add(rec5.Fields(6).Value)
                                    If CDbl(i2) >= 8 Then frm2.cboval6.Items.Add(rec5.Fields(7).Value)
                                    If CDbl(i2) >= 9 Then frm2.cboval7.Items.Add(rec5.Fields(8).Value)
                                    If CDbl(i2) >= 10 Then frm2.cboval8.Items.Add(rec5.Fields(9).Value)
                                    If CDbl(i2) >= 11 Then frm2.cboval9.Items.Add(rec5.Fields(10).Value)
                                    If CDbl(i2) >= 12 Then frm2.cboval10.Items.Add(rec5.Fields(11).Value)
                                    If CDbl(i2) >= 13 Then frm2.cboval11.Items.Add(rec5.Fields(12).Value)
                                    If CDbl(i2) >= 14 Then frm2.cboval12.Items.Add(rec5.Fields(13).Value)
                                    If CDbl(i2) >= 15 Then frm2.cboval13.Items.Add(rec5.Fields(14).Value)

                                    ' The loop ends when MovePrevious passes the first record and
                                    ' BOF becomes true. Every data row is therefore read once, and
                                    ' the heading row never is.
                                    rec5.MovePrevious()

                                End While
                            End If
                        End If

                        ' The empty Catch stops at the first failing heading, such as a null cell
                        ' that cannot become label text. Headings after it stay hidden, but frm2
                        ' is still shown below.
                        Try
                            ' Label k and list k are shown together and captioned from column k +
                            ' 1 of the heading row. With 4 columns, lblval1 reads column 2 and
                            ' lblval2 reads column 3, and lblval3 onward stays hidden.
                            If CDbl(i2) >= 3 Then
                                ' The cursor never leaves the last record inside this block, so
                                ' each repeated MoveLast keeps reading the same heading row.
                                rec6.MoveLast()
                                frm2.lblval1.Visible = True
                                frm2.cboval1.Visible = True
                                frm2.lblval1.Text = rec6.Fields(2).Value
                            End If
                            If CDbl(i2) >= 4 Then
                                rec6.MoveLast()
                                frm2.lblval2.Visible = True
                                frm2.cboval2.Visible = True
                                frm2.lblval2.Text = rec6.Fields(3).Value
                            End If
                            If CDbl(i2) >= 5 Then
                                rec6.MoveLast()
                                frm2.lblval3.Visible = True
                                frm2.cboval3.Visible = True
                                frm2.lblval3.Text = rec6.Fields(4).Value
                            End If
                            If CDbl(i2) >= 6 Then
                                rec6.MoveLast()
                                frm2.lblval4.Visible = True
                                frm2.cboval4.Visible = True
                                frm2.lblval4.Text = rec6.Fields(5).Value
                            End If
                            If CDbl(i2) >= 7 Then
                                rec6.MoveLast()
                                frm2.lblval5.Visible = True
                                frm2.cboval5.Visible = True
                                frm2.lblval5.Text = rec6.Fields(6).Value
                            End If
                            If CDbl(i2) >= 8 Then
                                rec6.MoveLast()
                                frm2.lblval6.Visible = True
                                frm2.cboval6.Visible = True
                                frm2.lblval6.Text = rec6.Fields(7).Value
                            End If
                            If CDbl(i2) >= 9 Then
                                rec6.MoveLast()
                                frm2.lblval7.Visible = True
                                frm2.cboval7.Visible = True
                                frm2.lblval7.Text = rec6.Fields(8).Value
                            End If
                            If CDbl(i2) >= 10 Then
                                rec6.MoveLast()
                                frm2.lblval8.Visible = True
                                frm2.cboval8.Visible = True
                                frm2.lblval8.Text = rec6.Fields(9).Value
                            End If
                            If CDbl(i2) >= 11 Then
                                rec6.MoveLast()
                                frm2.lblval9.Visible = True
                                frm2.cboval9.Visible = True
                                frm2.lblval9.Text = rec6.Fields(10).Value
                            End If
                            If CDbl(i2) >= 12 Then
                                rec6.MoveLast()
                                frm2.lblval10.Visible = True
                                frm2.cboval10.Visible = True
                                frm2.lblval10.Text = rec6.Fields(11).Value
                            End If
                            If CDbl(i2) >= 13 Then
                                rec6.MoveLast()
                                frm2.lblval11.Visible = True
                                frm2.cboval11.Visible = True
                                frm2.lblval11.Text = rec6.Fields(12).Value
                            End If
                            If CDbl(i2) >= 14 Then
                                rec6.MoveLast()
                                frm2.lblval12.Visible = True
                                frm2.cboval12.Visible = True
                                frm2.lblval12.Text = rec6.Fields(13).Value
                            End If
                            If CDbl(i2) >= 15 Then
                                rec6.MoveLast()
                                frm2.lblval13.Visible = True
                                frm2.cboval13.Visible = True
                                frm2.lblval13.Text = rec6.Fields(14).Value
                            End If

                        Catch
                        End Try

                        ' frm2 is shown without a wait, so this handler returns while the form
                        ' stays open with its preloaded lists.
                        frm2.Show()
                    Else

                        ' The grouped-table branches below each set selection 3, show a bare
                        ' FrmConstperiodic and leave at once. No rows are loaded here, so the only
                        ' data passed to that form is registry.tablename and registry.selection.
                        If registry.tablename = "dbConsGalv_Metals" Then
                            registry.selection = 3
                            'TABLE WITH GROUPS VALUE
                            Dim frm3 As New FrmConstperiodic
                            ' In the grouped layout the chemical panel and all four chemical and
                            ' type controls are hidden.
                            frm3.Panel2.Visible = False
                            frm3.cbochem.Visible = False
                            frm3.lblchem.Visible = False
                            frm3.lbltype.Visible = False
                            frm3.cbotype.Visible = False
                            ' Exit Sub keeps the later table tests and the multi-value fallback
                            ' from also running for this table.
                            frm3.Show()
                            Exit Sub
                        End If

                        ' These four tables take the same grouped layout as the table above:
                        ' selection 3 with every chemical and type control hidden.
                        If registry.tablename = "dbConstIndexOfRefraction" Or registry.tablename = "dbConstDielectric" Or registry.tablename = "dbConstNPS-DN" Or registry.tablename = "dbConstAlum_Temper" Then
                            registry.selection = 3
                            'TABLE WITH GROUPS VALUE
                            Dim frm3 As New FrmConstperiodic
                            frm3.Panel2.Visible = False
                            frm3.cbochem.Visible = False
                            frm3.lblchem.Visible = False
                            frm3.lbltype.Visible = False
                            frm3.cbotype.Visible = False
                            frm3.Show()
                            Exit Sub
                        End If

                        ' This table also uses selection 3, but only Panel2 is hidden. Its
                        ' chemical and type controls keep whatever visibility the form gives them
                        ' by default.
                        If registry.tablename = "dbConstDRILLSIZ" Then
                            registry.selection = 3
                            'TABLE WITH GROUPS VALUE
                            Dim frm3 As New FrmConstperiodic
                            ' Unlike the two grouped branches above, the individual chemical and
                            ' type controls are left alone here.
                            frm3.Panel2.Visible = False
                            frm3.Show()
                            Exit Sub
                        End If
                        ' Mechanical-property, friction, pipe-tube and solar tables use selection
                        ' 2. Columns 0 and 1 are the chemical and type captions, and the value
                        ' headings start at column 2.
                        If registry.tablename = "dbConstMech_Prop_Met_SI" Or registry.tablename = "dbConstMech_Prop_Non-met_SI" Or registry.tablename = "dbConstMech_Prop_Met_US" Or registry.tablename = "dbConstMech_Prop_Non-met_US" Or registry.tablename = "dbCoef_Of_Friction" Or registry.tablename = "dbConstPipeTube" Or registry.tablename = "dbConstSolar_Rad" Then
                            MsgBox("d3")
                            ' This value of registry.selection marks the two-caption layout for
                            ' the periodic form.
                            registry.selection = 2
                            'Show Label and Combobox For Chemical Compound Selection
                            Dim frm2 As New FrmConstperiodic
                            MsgBox("a")
                            frm2.Panel2.Visible = True
                            frm2.lblchem.Visible = True
                            frm2.lbltype.Visible = True
                            frm2.cbochem.Visible = True

                            frm2.cbotype.Visible = True
                            ' rec5 is still the cursor opened when registry.tablename was set.
                            ' Moving it to the last record reads the chemical and type captions
                            ' from the heading row.
                            rec5.MoveLast()
                            frm2.lblchem.Text = rec5.Fields(0).Value
                            frm2.lbltype.Text = rec5.Fields(1).Value

                            i = rec5.Fields(0).Name

                            'TO Populate Material type in Combo box Material Category
                            MsgBox(i)
                            Dim chem As String

                            ' This chemical scan matches the selection-1 scan: it starts at the
                            ' second-to-last record, walks backwards and collapses runs of equal
                            ' column-0 values.
                            rec6 = New Recordset
                            rec6.Open("select * from " & registry.tablename, con)

                            rec6.MoveLast()

                            rec6.MovePrevious()

                            ' As in the selection-1 branch, records are added in reverse table
                            ' order and the heading row is skipped.
                            While rec6.BOF <> True

                                ' A name is added only when it differs from the last one added.
                                ' The scanned values X, X, Y give the items X, Y.
                                If chem <> rec6.Fields(0).Value.ToString Then
                                    frm2.cbochem.Items.Add(rec6.Fields(0).Value)
                                    chem = rec6.Fields(0).Value.ToString
                                End If
                                rec6.MovePrevious()
                            End While

                            'Hiding Data Grid Control
                            frm2.DataGrid1.Visible = False
                            ' All value labels and lists start hidden. Those backed by an existing
                            ' column are shown again below.
                            frm2.lblval0.Visible = False
                            frm2.lblval1.Visible = False
                            frm2.lblval2.Visible = False
                            frm2.lblval3.Visible = False
                            frm2.lblval4.Visible = False
                            frm2.lblval5.Visible = False
                            frm2.lblval6.Visible = False
                            frm2.lblval7.Visible = False
                            frm2.lblval8.Visible = False
                            frm2.lblval9.Visible = False
                            frm2.lblval10.Visible = False
                            frm2.lblval11.Visible = False
                            frm2.lblval12.Visible = False
                            frm2.lblval13.Visible = False
                            frm2.cboval0.Visible = False
                            frm2.cboval1.Visible = False
                            frm2.cboval2.Visible = False
                            frm2.cboval3.Visible = False
                            frm2.cboval4.Visible = False
                            frm2.cboval5.Visible = False
                            frm2.cboval6.Visible = False
                            frm2.cboval7.Visible = False
                            frm2.cboval8.Visible = False
                            frm2.cboval9.Visible = False
                            frm2.cboval10.Visible = False
                            frm2.cboval11.Visible = False
                            frm2.cboval12.Visible = False
                            frm2.cboval13.Visible = False

                            ' Fresh cursors are opened so that rec5 sits on the first record for
                            ' the emptiness test and rec6 can stay on the heading row.
                            table = rec4.Fields(4).Value
                            rec5 = New Recordset
                            rec5.Open("select  * from " & table, con)

                            rec6 = New Recordset
                            rec6.Open("select  * from " & table, con)

                            ' The column count is stored as text and turned back into a number
                            ' with CDbl, just as i2 is in the selection-1 branch.
                            i11 = rec5.Fields.Count


                            ' The first value heading needs column 2, so at least three columns
                            ' are required. This is one more than in selection 1 because column 1
                            ' is taken by the type caption.
                            If CDbl(i11) >= 3 Then
                                ' The test uses the first record's column 0. An empty or null
                                ' value leaves lblval0 and cboval0 hidden.
                                If rec5.Fields(0).Value.ToString <> Nothing Then
                                    frm2.lblval0.Visible = True
                                    frm2.cboval0.Visible = True
                                    rec5.MoveLast()
                                    ' Here lblval0 is captioned from column 2 of the heading row,
                                    ' not column 1, because of the two-caption layout.
                                    frm2.lblval0.Text = rec5.Fields(2).Value

                                    rec5.MoveLast()

                                    rec5.MovePrevious()


                                    While rec5.BOF <> True

                                        rec5.MovePrevious()

                                    End While
                                End If
                            End If

                            ' As in selection 1, the first heading that cannot be assigned stops
                            ' the rest, and frm2 is still shown after the Catch.
                            Try
                                ' Label k is captioned from column k + 2 of the heading row. A
                                ' 5-column table shows lblval0 to lblval2 from columns 2 to 4, and
                                ' a table needs 16 columns to reach lblval13.
                                If CDbl(i11) >= 4 Then
                                    rec6.MoveLast()
                                    frm2.lblval1.Visible = True
                                    frm2.cboval1.Visible = True
                                    ' rec6 never moves off the last record in this block, so every
                                    ' caption comes from the same heading row.
                                    frm2.lblval1.Text = rec6.Fields(3).Value
                                End If
                                If CDbl(i11) >= 5 Then
                                    rec6.MoveLast()
                                    frm2.lblval2.Visible = True
                                    frm2.cboval2.Visible = True
                                    frm2.lblval2.Text = rec6.Fields(4).Value
                                End If
                                If CDbl(i11) >= 6 Then
                                    rec6.MoveLast()
                                    frm2.lblval3.Visible = True
                                    frm2.cboval3.Visible = True
                                    frm2.lblval3.Text = rec6.Fields(5).Value
                                End If
                                If CDbl(i11) >= 7 Then
                                    rec6.MoveLast()
                                    frm2.lblval4.Visible = True
                                    frm2.cboval4.Visible = True
                                    frm2.lblval4.Text = rec6.Fields(6).Value
                                End If
                                If CDbl(i11) >= 8 Then
                                    rec6.MoveLast()
                                    frm2.lblval5.Visible = True
                                    frm2.cboval5.Visible = True
                                    frm2.lblval5.Text = rec6.Fields(7).Value
                                End If
                                If CDbl(i11) >= 9 Then
                                    rec6.MoveLast()
                                    frm2.lblval6.Visible = True
                                    frm2.cboval6.Visible = True
                                    frm2.lblval6.Text = rec6.Fields(8).Value
                                End If
                                If CDbl(i11) >= 10 Then
                                    rec6.MoveLast()
                                    frm2.lblval7.Visible = True
                                    frm2.cboval7.Visible = True
                                    frm2.lblval7.Text = rec6.Fields(9).Value
                                End If
                                If CDbl(i11) >= 11 Then
                                    rec6.MoveLast()
                                    frm2.lblval8.Visible = True
                                    frm2.cboval8.Visible = True
                                    frm2.lblval8.Text = rec6.Fields(10).Value
                                End If
                                If CDbl(i11) >= 12 Then
                                    rec6.MoveLast()
                                    frm2.lblval9.Visible = True
                                    frm2.cboval9.Visible = True
                                    frm2.lblval9.Text = rec6.Fields(11).Value
                                End If
                                If CDbl(i11) >= 13 Then
                                    rec6.MoveLast()
                                    frm2.lblval10.Visible = True
                                    frm2.cboval10.Visible = True
                                    frm2.lblval10.Text = rec6.Fields(12).Value
                                End If
                                If CDbl(i11) >= 14 Then
                                    rec6.MoveLast()
                                    frm2.lblval11.Visible = True
                                    frm2.cboval11.Visible = True
                                    frm2.lblval11.Text = rec6.Fields(13).Value
                                End If
                                If CDbl(i11) >= 15 Then
                                    rec6.MoveLast()
                                    frm2.lblval12.Visible = True
                                    frm2.cboval12.Visible = True
                                    frm2.lblval12.Text = rec6.Fields(14).Value
                                End If
                                If CDbl(i11) >= 16 Then
                                    rec6.MoveLast()
                                    frm2.lblval13.Visible = True
                                    frm2.cboval13.Visible = True
                                    frm2.lblval13.Text = rec6.Fields(15).Value
                                End If

                            Catch
                            End Try

                            ' This is shown after the headings are set. The form opens without a
                            ' wait, so the click returns at once.
                            frm2.Show()
                        Else

                            ' Any "p" table not named above falls back to the multi-value form
                            ' with selection 0, while registry.tablename still names the table.
                            registry.selection = 0
                            ' FrmMultiValues shows up to 14 label and list pairs, fed from columns
                            ' 0 to 13. Both of its titles take the selected item's display text.
                            Dim frm1 As New FrmMultiValues
                            frm1.LblTitle.Text = lblDisplay.Text
                            frm1.LblTitle1.Text = lblDisplay.Text
                            ' All 14 labels and lists start hidden, and each is shown again only
                            ' if its column exists.
                            frm1.lblValues1.Visible = False
                            frm1.lblValues2.Visible = False
                            frm1.lblValues3.Visible = False
                            frm1.lblValues4.Visible = False
                            frm1.lblValues5.Visible = False
                            frm1.lblValues6.Visible = False
                            frm1.lblValues7.Visible = False
                            frm1.lblValues8.Visible = False
                            frm1.lblValues9.Visible = False
                            frm1.lblValues10.Visible = False
                            frm1.lblValues11.Visible = False
                            frm1.lblValues12.Visible = False
                            frm1.lblValues13.Visible = False
                            frm1.lblValues14.Visible = False

                            frm1.cbval0.Visible = False
                            frm1.cbval1.Visible = False
                            frm1.cbval2.Visible = False
                            frm1.cbval3.Visible = False
                            frm1.cbval4.Visible = False
                            frm1.cbval5.Visible = False
                            frm1.cbval6.Visible = False
                            frm1.cbval7.Visible = False
                            frm1.cbval8.Visible = False
                            frm1.cbval9.Visible = False
                            frm1.cbval10.Visible = False
                            frm1.cbval11.Visible = False
                            frm1.cbval12.Visible = False
                            frm1.cbval13.Visible = False

                            ' New cursors again: rec5 starts on the first record for the emptiness
                            ' test and the list fill, and rec6 stays on the heading row.
                            table = rec4.Fields(4).Value
                            rec5 = New Recordset
                            rec5.Open("select  * from " & table, con)

                            rec6 = New Recordset
                            rec6.Open("select  * from " & table, con)

                            ' Here every column is a value column, so a table with one column
                            ' already gets one list.
                            i3 = rec5.Fields.Count


                            ' Column 0 is a value here, not a chemical caption, so a single column
                            ' is enough.
                            If CDbl(i3) >= 1 Then
                                ' A first record with an empty or null column 0 skips the list
                                ' fill, leaving every list empty and cbval0 hidden.
                                If rec5.Fields(0).Value.ToString <> Nothing Then
                                    frm1.lblValues1.Visible = True
                                    frm1.cbval0.Visible = True
                                    rec5.MoveLast()
                                    ' lblValues1 is captioned from column 0 of the heading row.
                                    ' The labels are numbered from 1 and the lists from 0, so
                                    ' lblValues(k + 1) heads cbval k.
                                    frm1.lblValues1.Text = rec5.Fields(0).Value

                                    rec5.MoveLast()

                                    rec5.MovePrevious()

                                    ' The walk starts at the second-to-last record, and each data
                                    ' row adds one item per existing column, in reverse table
                                    ' order.
                                    While rec5.BOF <> True

                                        ' cbval j takes column j of each data row. With 3 columns,
                                        ' cbval0 to cbval2 get columns 0 to 2, and columns from 14
                                        ' up never reach a list.
                                        frm1.cbval0.Items.Add(rec5.Fields(0).Value)
                                        If CDbl(i3) >= 2 Then frm1.cbval1.Items.Add(rec5.Fields(1).Value)
                                        If CDbl(i3) >= 3 Then frm1.cbval2.Items.Add(rec5.Fields(2).Value)
                                        If CDbl(i3) >= 4 Then frm1.cbval3.Items.Add(rec5.Fields(3).Value)
                                        If CDbl(i3) >= 5 Then frm1.cbval4.Items.Add(rec5.Fields(4).Value)
                                        If CDbl(i3) >= 6 Then frm1.cbval5.Items.Add(rec5.Fields(5).Value)
                                        If CDbl(i3) >= 7 Then frm1.cbval6.Items.Add(rec5.Fields(6).Value)
                                        If CDbl(i3) >= 8 Then frm1.cbval7.Items.Add(rec5.Fields(7).Value)
                                        If CDbl(i3) >= 9 Then frm1.cbval8.Items.Add(rec5.Fields(8).Value)
                                        If CDbl(i3) >= 10 Then frm1.cbval9.Items.Add(rec5.Fields(9).Value)
                                        If CDbl(i3) >= 11 Then frm1.cbval10.Items.Add(rec5.Fields(10).Value)
                                        If CDbl(i3) >= 12 Then frm1.cbval11.Items.Add(rec5.Fields(11).Value)
                                        If CDbl(i3) >= 13 Then frm1.cbval12.Items.Add(rec5.Fields(12).Value)
                                        If CDbl(i3) >= 14 Then frm1.cbval13.Items.Add(rec5.Fields(13).Value)
                                        rec5.MovePrevious()

                                    End While
                                End If
                            End If

                            ' These headings sit outside any inner Try. A heading that cannot be
                            ' assigned goes straight to the outer Catch, so frm1 is never shown.
                            If CDbl(i3) >= 2 Then
                                ' The cursor stays on the heading row, and lblValues(k + 1) takes
                                ' column k. For example, a 3-column table shows lblValues1 to
                                ' lblValues3.
                                rec6.MoveLast()
                                frm1.lblValues2.Visible = True
                                frm1.cbval1.Visible = True
                                frm1.lblValues2.Text = rec6.Fields(1).Value
                            End If
                            If CDbl(i3) >= 3 Then
                                rec6.MoveLast()
                                frm1.lblValues3.Visible = True
                                frm1.cbval2.Visible = True
                                frm1.lblValues3.Text = rec6.Fields(2).Value
                            End If
                            If CDbl(i3) >= 4 Then
                                rec6.MoveLast()
                                frm1.lblValues4.Visible = True
                                frm1.cbval3.Visible = True
                                frm1.lblValues4.Text = rec6.Fields(3).Value
                            End If
                            If CDbl(i3) >= 5 Then
                                rec6.MoveLast()
                                frm1.lblValues5.Visible = True
                                frm1.cbval4.Visible = True
                                frm1.lblValues5.Text = rec6.Fields(4).Value
                            End If
                            If CDbl(i3) >= 6 Then
                                rec6.MoveLast()
                                frm1.lblValues6.Visible = True
                                frm1.cbval5.Visible = True
                                frm1.lblValues6.Text = rec6.Fields(5).Value
                            End If
                            If CDbl(i3) >= 7 Then
                                rec6.MoveLast()
                                frm1.lblValues7.Visible = True
                                frm1.cbval6.Visible = True
                                frm1.lblValues7.Text = rec6.Fields(6).Value
                            End If
                            If CDbl(i3) >= 8 Then
                                rec6.MoveLast()
                                frm1.lblValues8.Visible = True
                                frm1.cbval7.Visible = True
                                frm1.lblValues8.Text = rec6.Fields(7).Value
                            End If
                            If CDbl(i3) >= 9 Then
                                rec6.MoveLast()
                                frm1.lblValues9.Visible = True
                                frm1.cbval8.Visible = True
                                frm1.lblValues9.Text = rec6.Fields(8).Value
                            End If
                            If CDbl(i3) >= 10 Then
                                rec6.MoveLast()
                                frm1.lblValues10.Visible = True
                                frm1.cbval9.Visible = True
                                frm1.lblValues10.Text = rec6.Fields(9).Value
                            End If
                            If CDbl(i3) >= 11 Then
                                rec6.MoveLast()
                                frm1.lblValues11.Visible = True
                                frm1.cbval10.Visible = True
                                frm1.lblValues11.Text = rec6.Fields(10).Value
                            End If
                            If CDbl(i3) >= 12 Then
                                rec6.MoveLast()
                                frm1.lblValues12.Visible = True
                                frm1.cbval11.Visible = True
                                frm1.lblValues12.Text = rec6.Fields(11).Value
                            End If
                            If CDbl(i3) >= 13 Then
                                rec6.MoveLast()
                                frm1.lblValues13.Visible = True
                                frm1.cbval12.Visible = True
                                frm1.lblValues13.Text = rec6.Fields(12).Value
                            End If
                            If CDbl(i3) >= 14 Then
                                rec6.MoveLast()
                                frm1.lblValues14.Visible = True
                                frm1.cbval13.Visible = True
                                frm1.lblValues14.Text = rec6.Fields(13).Value
                            End If

                            ' The form appears only if every heading assignment above succeeded.
                            frm1.Show()

                        End If
                    End If
                Else
                    ' The "v" kind goes straight to the multi-value form. It does not set
                    ' registry.selection, and registry.tablename was set only on the "p" path, so
                    ' both keep their values from an earlier click.
                    If flag1 = "v" Then

                        ' This path repeats the selection-0 layout: 14 label and list pairs on
                        ' FrmMultiValues, with column j feeding cbval j and captioning lblValues(j
                        ' + 1).
                        Dim frm As New FrmMultiValues
                        frm.LblTitle.Text = lblDisplay.Text
                        frm.LblTitle1.Text = lblDisplay.Text
                        frm.lblValues1.Visible = False
                        frm.lblValues2.Visible = False
                        frm.lblValues3.Visible = False
                        frm.lblValues4.Visible = False
                        frm.lblValues5.Visible = False
                        frm.lblValues6.Visible = False
                        frm.lblValues7.Visible = False
                        frm.lblValues8.Visible = False
                        frm.lblValues9.Visible = False
                        frm.lblValues10.Visible = False
                        frm.lblValues11.Visible = False
                        frm.lblValues12.Visible = False
                        frm.lblValues13.Visible = False
                        frm.lblValues14.Visible = False
                        frm.cbval0.Visible = False
                        frm.cbval1.Visible = False
                        frm.cbval2.Visible = False
                        frm.cbval3.Visible = False
                        frm.cbval4.Visible = False
                        frm.cbval5.Visible = False
                        frm.cbval6.Visible = False
                        frm.cbval7.Visible = False
                        frm.cbval8.Visible = False
                        frm.cbval9.Visible = False
                        frm.cbval10.Visible = False
                        frm.cbval11.Visible = False
                        frm.cbval12.Visible = False
                        frm.cbval13.Visible = False

                        ' The table name comes from column 4 of the same tbConstMenu row that was
                        ' read for the item kind.
                        table = rec4.Fields(4).Value
                        rec5 = New Recordset
                        rec5.Open("select  * from " & table, con)

                        rec6 = New Recordset
                        rec6.Open("select  * from " & table, con)

                        ' The column count limits which lists are filled and shown. A 2-column
                        ' table uses only cbval0 and cbval1.
                        i4 = rec5.Fields.Count

                        ' One column is enough, because every column is a value column here.
                        If CDbl(i4) >= 1 Then
                            If rec5.Fields(0).Value.ToString <> Nothing Then
                                frm.lblValues1.Visible = True
                                frm.cbval0.Visible = True
                                rec5.MoveLast()
                                frm.lblValues1.Text = rec5.Fields(0).Value

                                rec5.MoveLast()

                                rec5.MovePrevious()


                                ' The walk goes backwards from the second-to-last record to the
                                ' first. The heading row is skipped, and items appear in reverse
                                ' table order.
                                While rec5.BOF <> True

                                    frm.cbval0.Items.Add(rec5.Fields(0).Value)
                                    If CDbl(i4) >= 2 Then frm.cbval1.Items.Add(rec5.Fields(1).Value)
                                    If CDbl(i4) >= 3 Then frm.cbval2.Items.Add(rec5.Fields(2).Value)
                                    If CDbl(i4) >= 4 Then frm.cbval3.Items.Add(rec5.Fields(3).Value)
                                    If CDbl(i4) >= 5 Then frm.cbval4.Items.Add(rec5.Fields(4).Value)
                                    If CDbl(i4) >= 6 Then frm.cbval5.Items.Add(rec5.Fields(5).Value)
                                    If CDbl(i4) >= 7 Then frm.cbval6.Items.Add(rec5.Fields(6).Value)
                                    If CDbl(i4) >= 8 Then frm.cbval7.Items.Add(rec5.Fields(7).Value)
                                    If CDbl(i4) >= 9 Then frm.cbval8.Items.Add(rec5.Fields(8).Value)
                                    If CDbl(i4) >= 10 Then frm.cbval9.Items.Add(rec5.Fields(9).Value)
                                    If CDbl(i4) >= 11 Then frm.cbval10.Items.Add(rec5.Fields(10).Value)
                                    If CDbl(i4) >= 12 Then frm.cbval11.Items.Add(rec5.Fields(11).Value)
                                    If CDbl(i4) >= 13 Then frm.cbval12.Items.Add(rec5.Fields(12).Value)
                                    If CDbl(i4) >= 14 Then frm.cbval13.Items.Add(rec5.Fields(13).Value)
                                    rec5.MovePrevious()

                                End While

                            End If
                        End If



                        ' These headings run without an inner Try, so a failure in any of them
                        ' ends the click through the outer Catch before frm.Show.
                        If CDbl(i4) >= 2 Then
                            rec6.MoveLast()
                            frm.lblValues2.Visible = True
                            frm.cbval1.Visible = True
                            frm.lblValues2.Text = rec6.Fields(1).Value
                        End If
                        If CDbl(i4) >= 3 Then
                            rec6.MoveLast()
                            frm.lblValues3.Visible = True
                            frm.cbval2.Visible = True
                            frm.lblValues3.Text = rec6.Fields(2).Value
                        End If
                        If CDbl(i4) >= 4 Then
                            rec6.MoveLast()
                            frm.lblValues4.Visible = True
                            frm.cbval3.Visible = True
                            frm.lblValues4.Text = rec6.Fields(3).Value
                        End If
                        If CDbl(i4) >= 5 Then
                            rec6.MoveLast()
                            frm.lblValues5.Visible = True
                            frm.cbval4.Visible = True
                            frm.lblValues5.Text = rec6.Fields(4).Value
                        End If
                        If CDbl(i4) >= 6 Then
                            rec6.MoveLast()
                            frm.lblValues6.Visible = True
                            frm.cbval5.Visible = True
                            frm.lblValues6.Text = rec6.Fields(5).Value
                        End If
                        If CDbl(i4) >= 7 Then
                            rec6.MoveLast()
                            frm.lblValues7.Visible = True
                            frm.cbval6.Visible = True
                            frm.lblValues7.Text = rec6.Fields(6).Value
                        End If
                        If CDbl(i4) >= 8 Then
                            rec6.MoveLast()
                            frm.lblValues8.Visible = True
                            frm.cbval7.Visible = True
                            frm.lblValues8.Text = rec6.Fields(7).Value
                        End If
                        If CDbl(i4) >= 9 Then
                            rec6.MoveLast()
                            frm.lblValues9.Visible = True
                            frm.cbval8.Visible = True
                            frm.lblValues9.Text = rec6.Fields(8).Value
                        End If
                        If CDbl(i4) >= 10 Then
                            rec6.MoveLast()
                            frm.lblValues10.Visible = True
                            frm.cbval9.Visible = True
                            frm.lblValues10.Text = rec6.Fields(9).Value
                        End If
                        If CDbl(i4) >= 11 Then
                            rec6.MoveLast()
                            frm.lblValues11.Visible = True
                            frm.cbval10.Visible = True
                            frm.lblValues11.Text = rec6.Fields(10).Value
                        End If
                        If CDbl(i4) >= 12 Then
                            rec6.MoveLast()
                            frm.lblValues12.Visible = True
                            frm.cbval11.Visible = True
                            frm.lblValues12.Text = rec6.Fields(11).Value
                        End If
                        If CDbl(i4) >= 13 Then
                            rec6.MoveLast()
                            frm.lblValues13.Visible = True
                            frm.cbval12.Visible = True
                            frm.lblValues13.Text = rec6.Fields(12).Value
                        End If
                        If CDbl(i4) >= 14 Then
                            rec6.MoveLast()
                            frm.lblValues14.Visible = True
                            frm.cbval13.Visible = True
                            frm.lblValues14.Text = rec6.Fields(13).Value
                        End If
                        ' The form is shown only after all headings are set. Nothing is shown for
                        ' an item kind other than "p" or "v".
                        frm.Show()
                    End If


                End If
            End If

        Catch
        End Try
    End Sub

End Class
