Public Class ButtonArray
    Inherits CollectionBase
    Private mSelectedIndex As String
    Dim aButton As System.Windows.Forms.ComboBox
    Public ReadOnly HostForm As System.Windows.Forms.Form


    ''' <summary>
    ''' Makes a new list, registers it in List and on HostForm and places it 25 pixels per item, so
    ''' the first call sets Top to 25 and Text to "Button 1".
    ''' </summary>
    Public Function AddNewButton() As System.Windows.Forms.ComboBox
        aButton = New ComboBox
        List.Add(aButton)
        AddHandler aButton.SelectedIndexChanged, AddressOf ClickHandler
        HostForm.Controls.Add(aButton)
        aButton.Top = Count * 25
        aButton.Height = 5
        aButton.Left = 100
        aButton.Text = "Button " + Count.ToString

        Return aButton

    End Function

    ''' <summary>
    ''' HostForm is set first because AddNewButton adds the control to HostForm.Controls.
    ''' </summary>
    Public Sub New(ByVal host As System.Windows.Forms.Form)
        HostForm = host
        AddNewButton()
    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Integer) As System.Windows.Forms.ComboBox
        Get
            Return CType(List.Item(Index), System.Windows.Forms.ComboBox)
        End Get
    End Property


    Public Sub ClickHandler(ByVal sender As Object, ByVal e As System.EventArgs)


        MessageBox.Show("you have clicked button ")
        ' SelectedIndex is kept as a string and turned back with CInt, so -1 for no selection
        ' round-trips unchanged.
        mSelectedIndex = (aButton.SelectedIndex)

        RestoreSelectedIndex()
    End Sub
    Function RestoreSelectedIndex()
        aButton.SelectedIndex = CInt(mSelectedIndex)
    End Function


End Class
