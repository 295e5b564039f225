''' <summary>
''' Opens lookup tables of the Material Constants group through the main window and checks the
''' screen the program picks for each. OpenTable launches the chosen title and returns the newest
''' open form of the expected type, which depends on the layout: a single-key or two-key list
''' screen, a grid, a help page or the multi-value screen. In the list layouts, choosing an entry in
''' any list moves the other lists to the same row, so a name, its type and its values stay matched.
''' </summary>
Public Class ConstantTableTests
    Inherits ProgramTest

    Private Shared Function OpenTable(Of T As Form)(ByVal title As String) As T
        Launch(ShowMain("Material Constants", title))
        Return Opened(Of T)()
    End Function

    <Fact>
    Public Sub SingleKeyTableKeepsNameAndValuesOnOneRow()
        Dim table = OpenTable(Of FrmConstperiodic)("Emissivity of Surfaces")
        Assert.Equal("Surface", table.lblchem.Text)
        Assert.Equal("Emissivity", table.lblval0.Text)
        Assert.Equal(New String() {"Water", "Steel, oxidized", "Copper, polished", "Concrete", "Brick, red", "Aluminium, oxidized", "Aluminium, polished"}, Items(table.cbochem))
        ' Row 2 is Copper, polished, whose emissivity is 0.03; choosing value row 0 moves the name
        ' back to Water.
        table.cbochem.SelectedIndex = 2
        Assert.Equal("0.03", table.cboval0.Text)
        table.cboval0.SelectedIndex = 0
        Assert.Equal("Water", table.cbochem.Text)
    End Sub

    <Fact>
    Public Sub TwoKeyTableListsTypesOfANameAndKeepsEveryListOnOneRow()
        Dim table = OpenTable(Of FrmConstperiodic)("Mechanical Properties of Metals (SI)")
        Assert.Equal(New String() {"Copper", "Steel", "Aluminium"}, Items(table.cbochem))
        Assert.Equal("Density (kg/m3)", table.lblval0.Text)
        Assert.Equal("Fatigue Strength (MPa)", table.lblval13.Text)
        ' Steel lists two types; choosing AISI 4140 puts that row's values in every value list,
        ' and choosing a fatigue value from row 0 moves the type and the other values back to AISI
        ' 1020.
        table.cbochem.SelectedIndex = 1
        Assert.Equal(New String() {"AISI 1020", "AISI 4140"}, Items(table.cbotype))
        table.cbotype.SelectedIndex = 1
        Assert.Equal("655", table.cboval4.Text)
        Assert.Equal("510", table.cboval13.Text)
        table.cboval13.SelectedIndex = 0
        Assert.Equal("AISI 1020", table.cbotype.Text)
        Assert.Equal("350", table.cboval4.Text)
    End Sub

    <Fact>
    Public Sub GridTableShowsTheWholeTable()
        Dim table = OpenTable(Of FrmConstperiodic)("Pipe Sizes NPS / DN")
        ' The grid is bound to the DataTable itself, so the rows are counted on the table, not on
        ' the grid.
        Dim rows = DirectCast(table.DataGrid1.DataSource, Data.DataTable).Rows
        Assert.Equal(8, rows.Count)
        Assert.Equal("114.3", rows(6)("OD"))
    End Sub

    <Fact>
    Public Sub GalvanicSeriesAndTemperDesignationsOpenTheirHelp()
        Dim help = OpenTable(Of frmHelp)("Galvanic Series of Metals")
        Assert.Equal("Galvanic Series of Metals", help.LblTitle.Text)
        Assert.StartsWith("Galvanic series of metals", help.txtHelp.Text)
        help = OpenTable(Of frmHelp)("Aluminium Temper Designations")
        Assert.StartsWith("Aluminium temper designations", help.txtHelp.Text)
    End Sub

    <Fact>
    Public Sub OtherTablesOpenTheMultiValueScreenOnOneRow()
        ' Three value lists are in use and the fourth is hidden; choosing row 3 in the density
        ' list moves the name list to Gasoline, and focusing a list puts its caption and current
        ' value in LblTitle1.
        Dim screen = OpenTable(Of FrmMultiValues)("Densities of Liquids")
        Assert.Equal(New String() {"Liquid", "Density (kg/m3)", "Temperature (C)"}, {screen.lblValues1.Text, screen.lblValues2.Text, screen.lblValues3.Text})
        Assert.False(screen.cbval3.Visible)
        screen.cbval2.SelectedIndex = 3
        Assert.Equal("Gasoline", screen.cbval0.Text)
        Raise(screen.cbval1, "OnGotFocus")
        Assert.Equal("Density (kg/m3) = 737", screen.LblTitle1.Text)
        ' Physical Constants uses a fourth column for the unit, so lblValues4 is shown with its
        ' caption.
        screen = OpenTable(Of FrmMultiValues)("Physical Constants")
        Assert.Equal("Unit", screen.lblValues4.Text)
        screen.cbval0.SelectedIndex = 5
        Assert.Equal("9.80665", screen.cbval2.Text)
    End Sub
End Class
