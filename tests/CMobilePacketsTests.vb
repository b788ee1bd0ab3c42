Imports BENEFIT.CMainImplements
Imports BENEFIT.CMainImplements.CGenofond.CInterfaceelements

''' <summary>Opens the page once, before the class's tests, and keeps what it showed on opening.</summary>
Public Class CMobilePacketsOpening
    ''' <summary>
    ''' xUnit builds this fixture once, before the first test of CMobilePacketsTests, and hands the
    ''' same instance to each test. The packets are read in the same Invoke that opens the page, so
    ''' they reflect the grid before any test chooses a row.
    ''' </summary>
    Public ReadOnly Page As Control
    Public ReadOnly PacketsOnOpening As String()

    Public Sub New()
        Dim OPage As Control = Nothing
        Dim StrPackets As String() = Nothing
        ' The values go through locals because a VB lambda cannot assign a ReadOnly field. Invoke
        ' is synchronous, so both locals are set once Run returns.
        Run(Sub()
                OPage = OpenMenuItem("03")
                StrPackets = CMobilePacketsTests.Column(CMobilePacketsTests.Grid(OPage, "Спирка начална"), "Линия на градския транспорт начална")
            End Sub)
        Page = OPage
        PacketsOnOpening = StrPackets
    End Sub
End Class

''' <summary>The mobile packets page, opened from its menu item, and its timetable generator.</summary>
Public Class CMobilePacketsTests
    Implements IClassFixture(Of CMobilePacketsOpening)

    Private ReadOnly OOpening As CMobilePacketsOpening

    Public Sub New(ByVal OInOpening As CMobilePacketsOpening)
        OOpening = OInOpening
    End Sub

    ''' <summary>
    ''' Grid returns the first DataGridView below the page that has a column of that name. The
    ''' groups grid is found by its own column, and the packets grid by "Спирка начална". First
    ''' throws if no such grid exists.
    ''' </summary>
    Friend Shared Function Grid(ByVal OPage As Control, ByVal StrColumn As String) As DataGridView
        Return FindAll(Of DataGridView)(OPage).First(Function(OGrid) OGrid.Columns.Contains(StrColumn))
    End Function

    Private Shared Function TabPage(ByVal OPage As Control, ByVal StrText As String) As TabPage
        Return FindAll(Of TabPage)(OPage).First(Function(OTab) OTab.Text = StrText)
    End Function

    ''' <summary>
    ''' Setting CurrentCell moves the selection. The Click then raises OnMouseUp as a user's release
    ''' would, so handlers tied to the mouse run as well.
    ''' </summary>
    Private Shared Sub ChooseRow(ByVal OGrid As DataGridView, ByVal IntRow As Integer)
        OGrid.CurrentCell = OGrid.Rows(IntRow).Cells(0)
        Click(OGrid)
    End Sub

    Friend Shared Function Column(ByVal OGrid As DataGridView, ByVal StrColumn As String) As String()
        Return OGrid.Rows.Cast(Of DataGridViewRow).Select(Function(ORow) CStr(ORow.Cells(StrColumn).Value)).ToArray
    End Function

    <Fact>
    Public Sub MenuItemOpensPageWithGroupsAndFirstGroupsPackets()
        Run(Sub()
                Dim OPage As Control = OpenMenuItem("03")
                Assert.IsType(Of CDesigner.CMobilePackets)(OPage)
                ' The page is the same instance the fixture opened, so opening the menu item again
                ' reuses the page.
                Assert.Same(OOpening.Page, OPage)
                Assert.Equal(New String() {"МЛАДОСТ", "ЛЮЛИН", "ДИАНАБАД", "ОВЧА КУПЕЛ"}, Column(Grid(OPage, "ГРУПА МОБИЛНИ ПАКЕТИ"), "ГРУПА МОБИЛНИ ПАКЕТИ"))
                ' The fixture's snapshot is compared instead of the live grid, because other tests
                ' change the chosen group. On opening, the first group (МЛАДОСТ) shows packets 76
                ' and 111.
                Assert.Equal(New String() {"76", "111"}, OOpening.PacketsOnOpening)
                Assert.Equal(New String() {"ДЕЛНИК", "ПРЕДПРАЗНИК", "ПРАЗНИК", "ГЕНЕРАТОР"}, FindAll(Of TabPage)(OPage).Select(Function(OTab) OTab.Text).ToArray)
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAGroupBindsItsPackets()
        Run(Sub()
                Dim OPage As Control = OpenMenuItem("03")
                ' Row 1 is ЛЮЛИН, which is expected to bind exactly one packet, 77 from
                ' Метростанция Люлин.
                ChooseRow(Grid(OPage, "ГРУПА МОБИЛНИ ПАКЕТИ"), 1)
                Assert.Equal(New String() {"77"}, Column(Grid(OPage, "Спирка начална"), "Линия на градския транспорт начална"))
                Assert.Equal(New String() {"Метростанция Люлин"}, Column(Grid(OPage, "Спирка начална"), "Спирка начална"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAGroupWithNoPacketsEmptiesTheTimetables()
        Run(Sub()
                Dim OPage As Control = OpenMenuItem("03")
                Dim OGroups As DataGridView = Grid(OPage, "ГРУПА МОБИЛНИ ПАКЕТИ")
                Dim OPackets As DataGridView = Grid(OPage, "Спирка начална")
                ChooseRow(OGroups, 0)
                ChooseRow(OPackets, 0)
                ' A fifth group with no packets is added straight to the groups' bound DataTable.
                ' With four groups already present, it becomes row index 4. The Finally runs even
                ' if an assertion fails: it reselects group 0 and removes the added row, so later
                ' tests on the shared page see the four original groups again.
                Dim OTable As DataTable = CType(OGroups.DataSource, DataTable)
                OTable.Rows.Add("ДРУГА")
                Try
                    ChooseRow(OGroups, 4)
                    Assert.Equal(0, OPackets.Rows.Count)
                    ' Choosing a group without packets is expected to leave no grid at all in the
                    ' timetable tabs, rather than an empty one.
                    Assert.Empty(FindAll(Of DataGridView)(TabPage(OPage, "ДЕЛНИК")))
                    Assert.Empty(FindAll(Of DataGridView)(TabPage(OPage, "ПРАЗНИК")))
                Finally
                    ChooseRow(OGroups, 0)
                    OTable.Rows.RemoveAt(4)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ChoosingAPacketShowsOnlyItsWeekdayAndHolidayRows()
        Run(Sub()
                Dim OPage As Control = OpenMenuItem("03")
                ChooseRow(Grid(OPage, "ГРУПА МОБИЛНИ ПАКЕТИ"), 0)
                ChooseRow(Grid(OPage, "Спирка начална"), 0)
                ' Line 76 also stops at Дианабад, and line 111 at the same stop: neither shows.
                For Each OCase As Tuple(Of String, Integer) In {Tuple.Create("ДЕЛНИК", 2), Tuple.Create("ПРАЗНИК", 1)}
                    ' Item1 serves both as the tab text and as the value expected in each row's
                    ' DelnikPredpraznikPrazik cell. Item2 is the expected row count: 2 weekday
                    ' rows and 1 holiday row for packet 76 at Метростанция Младост 1.
                    Dim OTimetable As DataGridView = Find(Of DataGridView)(TabPage(OPage, OCase.Item1))
                    Assert.Equal(OCase.Item2, OTimetable.Rows.Count)
                    Assert.All(Column(OTimetable, "Linia"), Sub(StrValue) Assert.Equal("76", StrValue))
                    Assert.All(Column(OTimetable, "Spirka"), Sub(StrValue) Assert.Equal("Метростанция Младост 1", StrValue))
                    Assert.All(Column(OTimetable, "DelnikPredpraznikPrazik"), Sub(StrValue) Assert.Equal(OCase.Item1, StrValue))
                Next
            End Sub)
    End Sub

    ''' <summary>Fills the generator as a user does, presses ГЕНЕРИРАЙ and returns the cells of each written row.</summary>
    Private Shared Function Generate(ByVal StrTimes As String) As List(Of String())
        ' The generator is the first control of the ГЕНЕРАТОР tab. Each labelled text box is
        ' located by its label's text, and the TextBox inside it is filled with the paired value.
        Dim OGenerator As Control = TabPage(OpenMenuItem("03"), "ГЕНЕРАТОР").Controls(0)
        For Each OCase As String() In {New String() {"ЛИНИЯ", "76"}, New String() {"СПИРКА", "Дианабад"}, New String() {"ДЕЛНИК/ПРАЗНИК", "ДЕЛНИК"}}
            Find(Of TextBox)(FindAll(Of CInterfaceelementBaseTextBox)(OGenerator).First(Function(OBox) Find(Of Label)(OBox).Text = OCase(0))).Text = OCase(1)
        Next
        ' The generator's first direct TextBox child serves as both input and output. The times
        ' are pasted into it, and after the button is pressed the generated lines are read back
        ' from it.
        Dim OText As TextBox = OGenerator.Controls.OfType(Of TextBox).First
        OText.Text = StrTimes
        ' The click goes to the PictureBox inside the button, which is where a user's click lands.
        Click(Find(Of PictureBox)(Find(Of CInterfaceelementBaseButton32)(OGenerator)))
        Dim ORows As New List(Of String())
        For Each StrLine As String In OText.Lines.Where(Function(StrText) StrText <> "")
            Assert.StartsWith(".Rows.Add(New String() {", StrLine)
            Assert.EndsWith("})", StrLine)
            ' ".Rows.Add(New String() {" is 24 characters and "})" is 2, so Substring(24, Length -
            ' 26) keeps just the cell list. That list is split on commas, and each cell is trimmed
            ' of spaces and then of quotes.
            ORows.Add(StrLine.Substring(24, StrLine.Length - 26).Split(","c).Select(Function(StrCell) StrCell.Trim.Trim(""""c)).ToArray)
        Next
        Return ORows
    End Function

    ''' <summary>The filled hour cells of a row, as "hour=time".</summary>
    Private Shared Function Hours(ByVal StrCells As String()) As String()
        ' Cells 0 to 2 hold the line, the stop and the day, and hour h sits at index 2 + h. Hours
        ' 1 to 24 therefore span indices 3 to 26, which is why rows have 27 cells. For example,
        ' "6=6.05" means cell 8 holds 6.05.
        Return Enumerable.Range(1, 24).Where(Function(IntHour) StrCells(2 + IntHour) <> "").Select(Function(IntHour) IntHour & "=" & StrCells(2 + IntHour)).ToArray
    End Function

    <Fact>
    Public Sub GeneratorTurnsPastedTimesIntoRows()
        Run(Sub()
                ' Times 6:05, 6:35 and 7:10 give row 0 the first time of each hour (6.05 and 7.10)
                ' and row 1 the second time of hour 6 (6.35). The colon becomes a dot. For this
                ' input 11 rows are expected, and only the first two carry times.
                Dim ORows As List(Of String()) = Generate("6:05 6:35 7:10")
                Assert.Equal(11, ORows.Count)
                Assert.All(ORows, Sub(StrCells) Assert.Equal(New String() {"76", "Дианабад", "ДЕЛНИК"}, StrCells.Take(3).ToArray))
                Assert.All(ORows, Sub(StrCells) Assert.Equal(27, StrCells.Length))
                Assert.Equal(New String() {"6=6.05", "7=7.10"}, Hours(ORows(0)))
                Assert.Equal(New String() {"6=6.35"}, Hours(ORows(1)))
                Assert.Empty(ORows.Skip(2).SelectMany(AddressOf Hours))
            End Sub)
    End Sub

    <Fact>
    Public Sub GeneratorSkipsShortTokensAndSortsTimes()
        Run(Sub()
                ' The times are out of order and separated by a double space and a line break. The
                ' short tokens "5" and "10" are expected to be dropped. After sorting, the result
                ' must match the previous test.
                Dim ORows As List(Of String()) = Generate("7:10  6:35" & vbCrLf & "6:05 5 10")
                Assert.Equal(New String() {"6=6.05", "7=7.10"}, Hours(ORows(0)))
                Assert.Equal(New String() {"6=6.35"}, Hours(ORows(1)))
                Assert.Empty(ORows.Skip(2).SelectMany(AddressOf Hours))
            End Sub)
    End Sub

End Class
