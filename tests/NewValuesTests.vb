Imports InTheHand.AdoceNet

Public Class NewValuesTests
    Inherits ProgramTest

    ''' <summary>
    ''' MenuItem9 of the main window opens the screen for new properties and units.
    ''' </summary>
    Private Shared Function NewValues() As frmNew
        ShowMain("Mechanics").MenuItem9.PerformClick()
        Return Opened(Of frmNew)()
    End Function

    Private Shared Function Add(ByVal screen As frmNew) As List(Of String)
        Return Answer(Sub() screen.MenuItem1.PerformClick())
    End Function

    ''' <summary>
    ''' When no unit matches, the recordset is at BOF and EOF, so reading Fields(2).Value throws
    ''' InvalidOperationException; the last test relies on this.
    ''' </summary>
    Private Shared Function Factor(ByVal table As String, ByVal unit As String) As String
        Dim units As New Recordset
        units.Open("select * from " & table & " where UName='" & unit & "'", con)
        Return units.Fields(2).Value.ToString()
    End Function

    <Fact>
    Public Sub AddsAPropertyWithItsBaseUnitThenAUnit()
        Dim screen = NewValues()
        ' Adding a property also stores its base unit with factor 1.
        screen.txtValue.Text = "Pressure"
        screen.txtUnitValue.Text = "Pa"
        Assert.Empty(Add(screen))
        Assert.Equal("1", Factor("tbUnits", "Pa"))
        ' Switching to units before a property is chosen gives this prompt; cbUnit shows m until
        ' Pressure is chosen, then shows its base unit Pa.
        Assert.Equal(New String() {"Select a Property from the list Below"}, Answer(Sub() screen.rbutUnit.PerformClick()).ToArray())
        Assert.Equal("m", screen.cbUnit.Text)
        screen.cbProperty.SelectedIndex = screen.cbProperty.FindStringExact("Pressure")
        Assert.Equal("Pa", screen.cbUnit.Text)
        screen.txtValue.Text = "kPa"
        ' The keypad enters 1000, and the stored factor is 1/1000 = 0.001 in both tbUnits and
        ' tbUserUnits; the name box is cleared afterwards.
        Raise(screen.ibut1, "OnClick") : Raise(screen.ibut0, "OnClick") : Raise(screen.ibut0, "OnClick") : Raise(screen.ibut0, "OnClick")
        Assert.Empty(Add(screen))
        Assert.Equal("0.001", Factor("tbUnits", "kPa"))
        Assert.Equal("0.001", Factor("tbUserUnits", "kPa"))
        Assert.Equal("", screen.txtValue.Text)
    End Sub

    <Fact>
    Public Sub TurnsAwayBadNamesFactorsAndExistingProperties()
        Dim screen = NewValues()
        ' A numeric name, an existing property, an empty base-unit value and a non-numeric one are
        ' each turned away with one message, and the closing lookup shows furlong was never
        ' stored.
        screen.txtValue.Text = "123"
        screen.txtUnitValue.Text = "m"
        Assert.Equal(New String() {"Invalid Property Name"}, Add(screen).ToArray())
        screen.txtValue.Text = "Length"
        Assert.Equal(New String() {"Property already exsists"}, Add(screen).ToArray())
        Answer(Sub() screen.rbutUnit.PerformClick())
        screen.txtValue.Text = "furlong"
        screen.txtUnitValue.Text = ""
        Assert.Equal(New String() {"Invalid Base Unit"}, Add(screen).ToArray())
        screen.txtUnitValue.Text = "1x"
        Assert.Equal(New String() {"Invalid Base Unit"}, Add(screen).ToArray())
        Assert.Throws(Of InvalidOperationException)(Function() Factor("tbUnits", "furlong"))
    End Sub
End Class
