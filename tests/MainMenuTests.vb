Imports System.IO

Public Class MainMenuTests
    Inherits ProgramTest

    <Fact>
    Public Sub StartListsTheShownGroupsByName()
        Dim main As New frmMain
        main.Show()
        Dim names = main.cbGroup.Items.Cast(Of Data.DataRowView)().Select(Function(r) r("GrpName").ToString()).ToArray()
        Assert.Equal(New String() {"Heat and Gases", "Material Constants", "Mechanics"}, names)
    End Sub

    <Fact>
    Public Sub GroupListsItsFormulas()
        Dim main = ShowMain("Mechanics")
        Assert.Equal(New String() {"Inclined Plane", "Rectangular Section"}, Items(main.lstMain))
    End Sub

    <Fact>
    Public Sub ConstantsGroupListsItsTablesFirst()
        ' Material Constants holds both tables and formulas: eight entries, a table name first and
        ' a formula last.
        Dim main = ShowMain("Material Constants")
        Dim listed = Items(main.lstMain)
        Assert.Equal(8, listed.Length)
        Assert.Equal("Aluminium Temper Designations", listed(0))
        Assert.Equal("Mass from Density", listed(7))
    End Sub

    <Fact>
    Public Sub ChosenItemShowsItsTitle()
        Dim main = ShowMain("Heat and Gases", "Charles's Law")
        Assert.Equal("Charles's Law", main.lblDisplay.Text)
    End Sub

    <Fact>
    Public Sub LaunchWithNoItemSaysSo()
        Dim main = ShowMain("Mechanics")
        ' Launching with nothing picked gives only this message and opens no calculator.
        Assert.Equal(New String() {"No Items Selected"}, Launch(main).ToArray())
        Assert.Empty(Application.OpenForms.OfType(Of frmFormulaDisp1)())
    End Sub

    <Fact>
    Public Sub MenusOpenTheirScreens()
        Dim main = ShowMain("Mechanics")
        ' MenuItem1 sets flap11 to 1 before showing frmMxCalc; each of the other items opens its
        ' own window, found as the newest form of its type.
        main.MenuItem1.PerformClick()
        Assert.Equal("MxCalc", Opened(Of frmMxCalc)().Text)
        main.MenuItem10.PerformClick()
        Assert.Equal("Options", Opened(Of frmoption)().Text)
        main.MenuItem9.PerformClick()
        Assert.Equal("Select a Property", Opened(Of frmNew)().cbProperty.Text)
        main.MenuItem8.PerformClick()
        Assert.Equal("EngCalc Struc v1.4", Opened(Of frmAbout)().Label1.Text)
        main.MenuItem7.PerformClick()
        Dim help = Opened(Of frmHelp)()
        Assert.Equal("Main Menu", help.LblTitle.Text)
        Assert.StartsWith("Choose a group", help.txtHelp.Text)
    End Sub

    ' Under Mono a test host that saw Application.Exit inside a Closing handler does not end while
    ' any form is left undisposed, so this test runs in a test host of its own.
    <Fact, Trait("Host", "Own")>
    Public Sub ClosingTheMainWindowEndsTheProgram()
        ' Application.Run blocks until the program ends, so the timer does the steps from inside
        ' the message loop and stops itself so they run once.
        Dim main As New frmMain
        Dim about As frmAbout = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   main.MenuItem8.PerformClick()
                                   about = Opened(Of frmAbout)()
                                   ' Raising Activated sets flap11 to 0, so the Closing handler
                                   ' calls Application.Exit, which closes the open About window
                                   ' too; that is why about ends disposed.
                                   Raise(main, "OnActivated")
                                   main.Close()
                               End Sub
        timer.Start()
        Application.Run(main)
        Assert.True(about.IsDisposed)
    End Sub

    <Fact>
    Public Sub FileExistsTellsWhetherAFileIsThere()
        ' FileExists returns -1, the Visual Basic True as an integer, when the file is there, and
        ' 0 when it is not.
        Dim file As String = Path.GetTempFileName()
        Using main As New frmMain
            Assert.Equal(-1, main.FileExists(file))
            Assert.Equal(0, main.FileExists(file & ".missing"))
            Assert.Equal(0, main.FileExists(""))
        End Using
    End Sub
End Class
