''' <summary>
''' Form that adds a property, a unit or a group name to the unit tables, with three radio buttons
''' choosing the mode. Each radio handler relabels and shows or hides the inputs; only Unit mode
''' shows the on-screen keypad that types into txtUnitValue. Unit mode also loads tbProperty into
''' cbProperty, and each pick there loads that property's units from tbUnits into cbUnit. MenuItem1
''' validates the text boxes and writes rows through con. In Property mode it writes a property and
''' its base unit with factor 1 under one generated ID; in Unit mode it writes a unit whose factor
''' is derived from the chosen base unit; in Group mode it writes nothing and only clears the
''' inputs.
''' </summary>
Public Class frmNew
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Builds a row of keypad buttons along y = 152 after InitializeComponent, since their images
    ''' come from IList3 and IList4. The digits sit 17 wide on an 18-pixel pitch in the order 1 to
    ''' 9, then 0, then the decimal point at x = 180, with a 41-wide backspace at x = 198.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ibut0 = New PictureButton
        ibut0.Parent = Me
        ibut0.Bounds = New Rectangle(162, 152, 17, 20)
        ibut0.ForeColor = Color.Black
        ' IList3 holds the images in normal/pressed pairs: digit N uses indexes 2N and 2N+1, so 0
        ' takes 0 and 1, 9 takes 18 and 19, and the decimal point takes 20 and 21.
        ibut0.BackgroundImage = IList3.Images.Item(0)
        ibut0.PressedImage = IList3.Images.Item(1)

        ibut1 = New PictureButton
        ibut1.Parent = Me
        ibut1.Bounds = New Rectangle(0, 152, 17, 20)
        ibut1.ForeColor = Color.Black
        ibut1.BackgroundImage = IList3.Images.Item(2)
        ibut1.PressedImage = IList3.Images.Item(3)

        ibut2 = New PictureButton
        ibut2.Parent = Me
        ibut2.Bounds = New Rectangle(18, 152, 17, 20)
        ibut2.ForeColor = Color.Black
        ibut2.BackgroundImage = IList3.Images.Item(4)
        ibut2.PressedImage = IList3.Images.Item(5)

        ibut3 = New PictureButton
        ibut3.Parent = Me
        ibut3.Bounds = New Rectangle(36, 152, 17, 20)
        ibut3.ForeColor = Color.Black
        ibut3.BackgroundImage = IList3.Images.Item(6)
        ibut3.PressedImage = IList3.Images.Item(7)

        ibut4 = New PictureButton
        ibut4.Parent = Me
        ibut4.Bounds = New Rectangle(54, 152, 17, 20)
        ibut4.ForeColor = Color.Black
        ibut4.BackgroundImage = IList3.Images.Item(8)
        ibut4.PressedImage = IList3.Images.Item(9)

        ibut5 = New PictureButton
        ibut5.Parent = Me
        ibut5.Bounds = New Rectangle(72, 152, 17, 20)
        ibut5.ForeColor = Color.Black
        ibut5.BackgroundImage = IList3.Images.Item(10)
        ibut5.PressedImage = IList3.Images.Item(11)

        ibut6 = New PictureButton
        ibut6.Parent = Me
        ibut6.Bounds = New Rectangle(90, 152, 17, 20)
        ibut6.ForeColor = Color.Black
        ibut6.BackgroundImage = IList3.Images.Item(12)
        ibut6.PressedImage = IList3.Images.Item(13)

        ibut7 = New PictureButton
        ibut7.Parent = Me
        ibut7.Bounds = New Rectangle(108, 152, 17, 20)
        ibut7.ForeColor = Color.Black
        ibut7.BackgroundImage = IList3.Images.Item(14)
        ibut7.PressedImage = IList3.Images.Item(15)

        ibut8 = New PictureButton
        ibut8.Parent = Me
        ibut8.Bounds = New Rectangle(126, 152, 17, 20)
        ibut8.ForeColor = Color.Black
        ibut8.BackgroundImage = IList3.Images.Item(16)
        ibut8.PressedImage = IList3.Images.Item(17)

        ibut9 = New PictureButton
        ibut9.Parent = Me
        ibut9.Bounds = New Rectangle(144, 152, 17, 20)
        ibut9.ForeColor = Color.Black
        ibut9.BackgroundImage = IList3.Images.Item(18)
        ibut9.PressedImage = IList3.Images.Item(19)

        ibutdec = New PictureButton
        ibutdec.Parent = Me
        ibutdec.Bounds = New Rectangle(180, 152, 17, 20)
        ibutdec.ForeColor = Color.Black
        ibutdec.BackgroundImage = IList3.Images.Item(20)
        ibutdec.PressedImage = IList3.Images.Item(21)

        ibacksp = New PictureButton
        ibacksp.Parent = Me
        ibacksp.Bounds = New Rectangle(198, 152, 41, 20)
        ibacksp.ForeColor = Color.Black
        ibacksp.BackgroundImage = IList4.Images.Item(0)
        ibacksp.PressedImage = IList4.Images.Item(1)

    End Sub

    Private bytCntrIndex1 As Byte
    Private ii As Integer
    ''' <summary>
    ''' ID from the latest save; in Property mode the property row and both base unit rows all share
    ''' it.
    ''' </summary>
    Private strID As String
    Private strPropID As String
    ''' <summary>
    ''' Factor computed by the latest unit save and written to both unit tables.
    ''' </summary>
    Private dblUnitVal As Double
#End Region

    ''' <summary>
    ''' Runs on every change of the Group button, whether it becomes checked or unchecked, since
    ''' Checked is not tested. Only the name box stays, relabelled, while the value box, both combos
    ''' and the keypad are hidden.
    ''' </summary>
    Private Sub rbutGroup_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutGroup.CheckedChanged
        Label5.Text = "Group Name"
        cbUnit.Visible = False
        Label1.Visible = False
        txtUnitValue.Visible = False
        cbProperty.Visible = False

        ibut0.Visible = False
        ibut1.Visible = False
        ibut2.Visible = False
        ibut3.Visible = False
        ibut4.Visible = False

        ibut5.Visible = False
        ibut6.Visible = False
        ibut7.Visible = False
        ibut8.Visible = False
        ibut9.Visible = False
        ibutdec.Visible = False
        ibacksp.Visible = False
    End Sub

    ''' <summary>
    ''' In Property mode txtUnitValue takes the base unit's name, so the numeric keypad is hidden
    ''' and the name is typed instead.
    ''' </summary>
    Private Sub rButProperty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rButProperty.CheckedChanged
        Label5.Text = "Property Name"
        cbUnit.Visible = False
        txtUnitValue.Visible = True
        Label1.Visible = True
        Label1.Text = "Base Unit"
        cbProperty.Visible = False


        ibut0.Visible = False
        ibut1.Visible = False
        ibut2.Visible = False
        ibut3.Visible = False
        ibut4.Visible = False

        ibut5.Visible = False
        ibut6.Visible = False
        ibut7.Visible = False
        ibut8.Visible = False
        ibut9.Visible = False

        ibutdec.Visible = False
        ibacksp.Visible = False

    End Sub

    ''' <summary>
    ''' In Unit mode txtUnitValue takes the factor and is fed by the keypad. The property list is
    ''' reloaded from tbProperty on con1 each time this button's state changes.
    ''' </summary>
    Private Sub rbutUnit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutUnit.CheckedChanged
        Label5.Text = "Unit Name"
        cbUnit.Visible = True
        cbProperty.Visible = True
        txtUnitValue.Visible = True
        Label5.Visible = True
        Label1.Visible = True
        Label1.Text = "Factor"
        cbUnit.Text = "Select Base Unit"

        Dim adptCategory As New InTheHand.Data.Adoce.AdoceDataAdapter( _
        "select * from tbProperty ", con1)
        Dim CategoryDataSet As New DataSet("tbl_Category")
        adptCategory.Fill(CategoryDataSet, "tbl_Category")
        ' The members are set before the data source, so the first property's selection already
        ' reads its PropId and lists its base units.
        cbProperty.DisplayMember = "TypeName"
        cbProperty.ValueMember = "PropId".ToString()
        cbProperty.DataSource = CategoryDataSet.Tables("tbl_Category")

        ibut0.Visible = True
        ibut1.Visible = True
        ibut2.Visible = True
        ibut3.Visible = True
        ibut4.Visible = True
        ibut5.Visible = True
        ibut6.Visible = True
        ibut7.Visible = True
        ibut8.Visible = True
        ibut9.Visible = True
        ibutdec.Visible = True
        ibacksp.Visible = True

    End Sub

    ''' <summary>
    ''' Reads the selected PropId, passes it through SID and doubles any single quotes before
    ''' placing it in the SQL literal. It then binds the matching tbUnits rows to cbUnit, showing
    ''' UName and keeping UID as the value the unit save reads as the base unit.
    ''' </summary>
    Private Sub cbProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbProperty.SelectedIndexChanged

        Dim adptHistory As InTheHand.Data.Adoce.AdoceDataAdapter
        Dim dsHistory As DataSet
        Dim strSelectVal2 As String

        strSelectVal2 = cbProperty.SelectedValue.ToString()
        adptHistory = New InTheHand.Data.Adoce.AdoceDataAdapter( _
        "select * from tbUnits where PropID='" & Replace(SID(strSelectVal2), "'", "''") & "'", con1)
        dsHistory = New DataSet("tbl_Category")
        adptHistory.Fill(dsHistory, "tbl_Category")
        cbUnit.DataSource = dsHistory.Tables("tbl_Category")
        cbUnit.DisplayMember = "UName"
        cbUnit.ValueMember = "UID".ToString()

    End Sub


    Private Sub ibut1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut1.Click
        NumDisplay("1")
    End Sub

    Private Sub ibut2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut2.Click
        NumDisplay("2")
    End Sub

    Private Sub ibut3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut3.Click
        NumDisplay("3")
    End Sub

    Private Sub ibut4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut4.Click
        NumDisplay("4")
    End Sub


    Private Sub ibut5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut5.Click
        NumDisplay("5")
    End Sub

    Private Sub ibut6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut6.Click
        NumDisplay("6")
    End Sub

    Private Sub ibut7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut7.Click
        NumDisplay("7")
    End Sub

    Private Sub ibut8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut8.Click
        NumDisplay("8")
    End Sub


    Private Sub ibut9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut9.Click
        NumDisplay("9")
    End Sub

    Private Sub ibutdec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibutdec.Click
        ' Appends a point even when one is already there, so "1.5" becomes "1.5."; the save's
        ' IsNumeric check then rejects the value.
        txtUnitValue.Text = txtUnitValue.Text & "."
    End Sub

    Private Sub ibut0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibut0.Click
        NumDisplay("0")
    End Sub

    Private Sub ibacksp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ibacksp.Click
        ' Drops the last character, so "12.5" becomes "12."; an empty box is left as it is.
        If Len(txtUnitValue.Text) > 0 Then
            txtUnitValue.Text = Mid(txtUnitValue.Text, 1, (Len(txtUnitValue.Text) - 1))
        End If
    End Sub

    ''' <summary>
    ''' Shared by all ten digit buttons. It always appends at the end of the text, whatever the
    ''' cursor position, with no length limit.
    ''' </summary>
    Private Function NumDisplay(ByVal strNV As String)
        txtUnitValue.Text = txtUnitValue.Text & strNV

    End Function


    Private Sub frmNew_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setting Checked raises CheckedChanged only when the value actually changes, so the
        ' direct call makes sure the Property layout is applied even if the button already starts
        ' checked.
        rButProperty.Checked = True
        rButProperty_CheckedChanged(sender, e)

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        strformName = "d"
        Dim frmHelp As New frmHelp
        frmHelp.LblTitle.Text = "New Values"
        frmHelp.Show()

    End Sub

#Region "Add Property/Unit/Group"
    ''' <summary>
    ''' Save command. Each branch validates first and exits before anything is written when a check
    ''' fails, then looks for a duplicate name, then inserts the rows.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        '*************************** ADD PROPERTY *****************************************
        If rButProperty.Checked = True Then

            ' Here txtUnitValue is a unit name, so it must be non-blank and not a number: "m"
            ' passes, while "5" or "  " fail.
            If Len(Trim(txtUnitValue.Text)) = 0 Or IsNumeric(txtUnitValue.Text) = True Then
                MsgBox("Invalid Base Unit", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                txtUnitValue.Focus()
                Exit Sub
            End If

            If Len(Trim(txtValue.Text)) = 0 Or IsNumeric(txtValue.Text) = True Then
                MsgBox("Invalid Property Name", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                txtValue.Focus()
                Exit Sub
            End If

            Dim strVal As String
            strVal = txtValue.Text
            ' Any exception raised in this lookup is swallowed by the empty Catch, so the insert
            ' goes ahead as if no duplicate had been found.
            Try

                rec3 = New InTheHand.AdoceNet.Recordset()
                ' Single quotes are doubled for the SQL literal, so kg's is sent as 'kg''s'.
                rec3.Open("select * from tbProperty where TypeName ='" & Replace(strVal, "'", "''") & "'", con)

                If rec3.Fields(1).Value = (Trim(txtValue.Text)) Then
                    MsgBox("Property already exsists", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                    txtValue.Focus()
                    rec3.Close()
                    Exit Sub
                End If
            Catch

            End Try

            ' Day of month, minute, hour and second, each plus 10, are joined, which keeps every
            ' part two digits and the ID eight digits. On day 5 at 14:07:30 this gives "15" & "17"
            ' & "24" & "40" = "15172440". The same day of month and time to the second give the
            ' same ID.
            strID = CStr(DateAndTime.Day(Date.Today) + 10) & (CStr(Minute(Date.Now) + 10)) & (CStr(Hour(Date.Now) + 10)) & (CStr(Second(Date.Now) + 10))

            '--------------------------- ADD TO DB ----------------------
            rec1 = New InTheHand.AdoceNet.Recordset
            ' The same strID goes into tbProperty, tbUserProperty, tbUnits and tbUserUnits, tying
            ' the property to its base unit.
            rec1.Open("Select * from tbProperty", con, 3, 1)
            rec1.AddNew()
            rec1.Fields(0).Value = strID
            rec1.Fields(1).Value = txtValue.Text
            rec1.Fields(2).Value = ("0")
            rec1.Update()

            rec2 = New InTheHand.AdoceNet.Recordset
            rec2.Open("Select * from tbUserProperty", con, 3, 1)
            rec2.AddNew()
            rec2.Fields(0).Value = strID
            rec2.Fields(1).Value = txtValue.Text
            rec2.Fields(2).Value = "0"
            rec2.Update()

            rec4 = New InTheHand.AdoceNet.Recordset
            rec4.Open("Select * from tbUnits", con, 3, 1)
            rec4.AddNew()

            rec4.Fields(0).Value = strID
            rec4.Fields(1).Value = txtUnitValue.Text
            rec4.Fields(4).Value = "0"
            ' Field 3 takes the property's ID, just as the unit save stores cbProperty's PropId
            ' there, so the base unit is linked to the property just created.
            rec4.Fields(3).Value = strID

            ' Field 2 is the factor. The base unit gets 1, which the unit save later divides by
            ' the entered factor.
            rec4.Fields(2).Value = 1

            rec4.Update()

            rec5 = New InTheHand.AdoceNet.Recordset
            rec5.Open("Select * from tbUserUnits", con, 3, 1)
            rec5.AddNew()
            rec5.Fields(0).Value = strID
            rec5.Fields(1).Value = txtUnitValue.Text
            rec5.Fields(4).Value = "0"
            rec5.Fields(3).Value = strID

            rec5.Fields(2).Value = 1
            rec5.Update()

            rec1.Close()
            rec2.Close()
            rec3.Close()
            rec4.Close()
            rec5.Close()

            ' These are cleared again by the shared reset that follows both branches.
            txtValue.Text = ""
            txtUnitValue.Text = ""
            cbProperty.Text = ""
            cbUnit.Text = ""

        End If
        '*************************** ADD UNIT/PROPERTY*************************************

        If rbutUnit.Checked = True Then

            ' In Unit mode txtUnitValue holds the factor and must be a number other than 0, since
            ' the base factor is divided by it further down.
            If Len(Trim(txtUnitValue.Text)) = 0 Or Not (IsNumeric(txtUnitValue.Text)) OrElse CDbl(txtUnitValue.Text) = 0 Then
                MsgBox("Invalid Base Unit", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                txtUnitValue.Focus()
                Exit Sub
            End If

            If Len(Trim(txtValue.Text)) = 0 Or IsNumeric(txtValue.Text) = True Then
                MsgBox("Invalid Unit Name", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                txtValue.Focus()
                Exit Sub
            End If

            Dim strVal As String
            strVal = txtValue.Text
            Try


                rec3 = New InTheHand.AdoceNet.Recordset()
                ' The unit name is checked against every row of tbUnits, not only against the
                ' chosen property's units. Exceptions here are swallowed just as in the property
                ' branch.
                rec3.Open("select * from tbUnits where UName='" & Replace(strVal, "'", "''") & "'", con)

                If rec3.Fields(1).Value = (Trim(txtValue.Text)) Then
                    MsgBox("Property already exsists", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                    txtValue.Focus()
                    rec3.Close()
                    Exit Sub
                End If
            Catch
            End Try

            '--------------------------- ADD TO DB ----------------------
            rec1 = New InTheHand.AdoceNet.Recordset
            rec1.Open("Select * from tbUnits", con, 3, 1)
            rec1.AddNew()

            ' The ID is built the same way as for a property, and the new row is filled before the
            ' base unit check below. That check can still abandon the row by closing rec1 without
            ' calling Update.
            strID = CStr(DateAndTime.Day(Date.Today) + 10) & (CStr(Minute(Date.Now) + 10)) & (CStr(Hour(Date.Now) + 10)) & (CStr(Second(Date.Now) + 10))

            rec1.Fields(0).Value = strID
            rec1.Fields(1).Value = txtValue.Text
            rec1.Fields(4).Value = "0"
            ' Field 3 links the unit to the chosen property's PropId, the same column
            ' cbProperty_SelectedIndexChanged filters on.
            rec1.Fields(3).Value = cbProperty.SelectedValue.ToString()


            ' Only the combo's text is tested: blank or numeric text is rejected, while any other
            ' text passes.
            If Len(Trim(cbUnit.Text)) = 0 Or IsNumeric(cbUnit.Text) = True Then
                MsgBox("Select a Property from the list Below", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
                txtUnitValue.Focus()
                rec1.Close()
                rec3.Close()
                Exit Sub
            End If
            Dim RcstrBaseVal As String
            Dim RstrUnitID As String

            ' SelectedValue is the UID of the chosen base unit, taken from the cbUnit binding.
            RstrUnitID = cbUnit.SelectedValue.ToString()

            rec2 = New InTheHand.AdoceNet.Recordset()
            rec2.Open("select * from tbUnits where UID ='" & Replace(RstrUnitID, "'", "''") & "'", con, 3, 1)

            ' Field 2 of the base unit row is its factor. It is read as text and converted by CDbl
            ' in the division below.
            RcstrBaseVal = CStr(rec2.Fields(2).Value)
            ' The new unit's factor is the base unit's stored factor divided by the entered
            ' factor. With a base factor of 1 and an entered 1000, the stored value is 0.001. With
            ' a base factor of 0.001 and an entered 10, it is 0.0001.
            dblUnitVal = CDbl(RcstrBaseVal) / CDbl(txtUnitValue.Text)

            rec1.Fields(2).Value = (CStr(dblUnitVal))
            rec1.Update()

            rec4 = New InTheHand.AdoceNet.Recordset
            ' Mirrors the new unit into tbUserUnits with the same ID, name, property link and
            ' factor.
            rec4.Open("Select * from tbUserUnits", con, 3, 1)
            rec4.AddNew()
            rec4.Fields(0).Value = strID
            rec4.Fields(1).Value = txtValue.Text
            rec4.Fields(4).Value = "0"
            rec4.Fields(3).Value = cbProperty.SelectedValue.ToString()
            rec4.Fields(2).Value = CStr(dblUnitVal)
            rec4.Update()


            cbProperty.Text = "Select a Property"
            txtUnitValue.Text = ""
            txtValue.Text = ""
            cbUnit.Text = "Select Base Unit"
            rec1.Close()
            rec2.Close()
            rec3.Close()
            rec4.Close()
        End If


        ' Runs after either branch and also in Group mode, where nothing is saved. In Unit mode it
        ' replaces the prompt texts set just above with empty strings.
        txtValue.Text = ""
        txtUnitValue.Text = ""
        cbProperty.Text = ""
        cbUnit.Text = ""


    End Sub
#End Region

    Private Sub frmNew_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Validated

    End Sub

    ''' <summary>
    ''' Shows the prompt on every click of the Unit button, even when that button is already
    ''' checked.
    ''' </summary>
    Private Sub rbutUnit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbutUnit.Click
        MsgBox("Select a Property from the list Below", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "EngCalc- Sample Works")
    End Sub

    Private Sub frmNew_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Me.Close()
    End Sub

    Private flap11 As String = 0
    ''' <summary>
    ''' Sets flap11 to 1 and strformName to "d", then opens help titled "New Values". Any exception
    ''' while creating or showing the help form is swallowed.
    ''' </summary>
    Private Sub MenuItem2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        Try
            flap11 = 1
            strformName = ""
            strformName = "d"
            Dim frmHelp As New frmHelp
            frmHelp.LblTitle.Text = "New Values"
            frmHelp.Show()


        Catch

        End Try

    End Sub

End Class
