' Lists groups from tbGroup rows whose GrpDF is '0' in cbGroup, and shows the titles for the
' chosen group in lstMain. Load binds the combo box, and each selection change clears the list,
' sets flap to 5 for group IDs 21, 22, 23, 30 or 31, then calls recset. recset adds column 2 of
' tbMain rows for the group, and for flagged groups adds tbConstMenu rows first. Both handlers
' swallow errors, which can leave the list empty or partly filled.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents mainlaunch As PictureButton

    Public flap11 As String = 0
    ''' <summary>
    ''' Holds 0 or 5 as a string, and recset converts it with CDbl.
    ''' </summary>
    Dim flap As String
    Dim mvarprop As String
    Dim selectedTitle As String

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Built after InitializeComponent because it takes images 0 and 1 from IList1, as normal
        ' and pressed states.
        mainlaunch = New PictureButton()
        mainlaunch.Parent = Me
        mainlaunch.Bounds = New Rectangle(0, 242, 240, 24)
        mainlaunch.ForeColor = Color.Black
        mainlaunch.BackgroundImage = Me.IList1.Images(0)
        mainlaunch.PressedImage = Me.IList1.Images(1)

    End Sub

    Public Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim da1 As InTheHand.Data.Adoce.AdoceDataAdapter
        da1 = New InTheHand.Data.Adoce.AdoceDataAdapter("Select * From tbGroup where GrpDF='0'order by GrpName asc", con1)
        Dim ds As DataSet
        ds = New DataSet("tbl_Category")
        da1.Fill(ds, "tbl_Category")
        ' The members are set before the data source, so the first group's selection already
        ' reads its GID and lists its items.
        Me.cbGroup.DisplayMember = "GrpName"
        Me.cbGroup.ValueMember = "GID".ToString
        Me.cbGroup.DataSource = ds.Tables("tbl_Category")

    End Sub

    Private Sub cbGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbGroup.SelectedIndexChanged

        Try
            ' Closes rec2 in case an earlier recset threw while it was open, so it can be opened
            ' again. The error when it is already closed is ignored.
            rec2.Close()
        Catch ex As Exception

        End Try

        Try

            lstMain.Items.Clear()
            flap = 0

            Dim sgid As String = Me.cbGroup.SelectedValue.ToString()
            Select Case sgid

                Case "21", "22", "23", "30", "31"
                    flap = 5
                Case Else

            End Select

            recset()
        Catch ex As Exception

        End Try

    End Sub

    Private Sub recset()

        Try
            ' Doubling single quotes stops an apostrophe in the ID from ending the SQL literal.
            Dim sgid As String = Replace(Me.cbGroup.SelectedValue.ToString(), "'", "''")

            If CDbl(flap) <> 5 Then
                rec1.Open("select * from tbMain where GID='" & sgid & "'order by title asc", con)
                Do While Not (rec1.EOF)
                    lstMain.Items.Add(rec1.Fields(2).Value)
                    rec1.MoveNext()
                Loop
                rec1.Close()

            Else

                ' For flagged groups, tbConstMenu titles come first, followed by tbMain titles in
                ' the same list.
                rec2.Open("select * from tbConstMenu  where Gid='" & sgid & "'order by formtitle asc", con)

                Do While Not (rec2.EOF)

                    lstMain.Items.Add(rec2.Fields(2).Value)
                    rec2.MoveNext()


                Loop

                rec1.Open("select * from tbMain where GID='" & sgid & "'order by title asc ", con)
                Do While Not (rec1.EOF)
                    lstMain.Items.Add(rec1.Fields(2).Value)
                    rec1.MoveNext()
                Loop
                rec1.Close()
                rec2.Close()

            End If

        Catch ex As Exception

        End Try


    End Sub

End Class
