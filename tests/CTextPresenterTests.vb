Imports BENEFIT.CMainImplements.CGenofond.CInterfaceelements
Imports CGrid = BENEFIT.CMainImplements.CGenofond.CInterfaceelements.CInterfaceelementBaseTextPresenterContainer
Imports CRegister = BENEFIT.CMainImplements.CGenofond.CSessionInfo.CDesignTime.CHashtableObjectsAtDesignTimeAll

''' <summary>The text grid: rows of design objects under their owners, their texts and their check.</summary>
Public Class CTextPresenterTests

    ''' <summary>The grid and its tables are Shared, so the process holds one container.</summary>
    Private Shared OContainer As CGrid

    ''' <summary>Adds a row for a new owner, shows only that owner's rows and returns the owner.</summary>
    Private Shared Function NewOwner(ByVal IntRows As Integer) As String
        ' The container is created lazily on first use and hosted in a Form of its own by Shown.
        ' Every later test reuses it.
        If OContainer Is Nothing Then OContainer = Shown(New CGrid)
        Dim StrOwner As String = BENEFIT.CMainImplements.CCommonImplements.FGUIDGenerate
        For IntRow As Integer = 1 To IntRows
            ' Each FAdd call is expected to register one empty row for the owner, which is why the
            ' register count rises by one per row.
            CGrid.FAdd(StrOwner)
        Next
        ' The Hashtable's keys are the owner IDs whose rows stay visible. The values are not
        ' needed here, so Nothing is stored.
        CGrid.FFilterUnderCurrentNodesIDs(New Hashtable From {{StrOwner, Nothing}})
        Return StrOwner
    End Function

    ''' <summary>
    ''' ID reads the ItemID cell of a visible grid row. That value is the key in both the register
    ''' and CODataTable.
    ''' </summary>
    Private Shared Function ID(ByVal IntRow As Integer) As String
        Return CStr(CGrid.CODataGridView.Rows(IntRow).Cells("ItemID").Value)
    End Function

    <Fact>
    Public Sub AddRegistersAnEmptyRowForItsOwner()
        Run(Sub()
                Dim LngCount As Long = CRegister.FGetCount
                Dim StrOwner As String = NewOwner(1)
                Assert.Equal(LngCount + 1, CRegister.FGetCount)
                Dim OObject As BENEFIT.CMainImplements.CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase = CRegister.FGetByKey(ID(0))
                ' A newly added row is expected to have an empty type, order 0 and empty texts,
                ' with only the owner set.
                Assert.Equal(New Object() {"", StrOwner, 0L, "", ""}, {OObject.A01StrIDType, OObject.A03StrIDOwner, OObject.A04LongPorednost, OObject.A05StrCaption, OObject.A06StrContent})
            End Sub)
    End Sub

    <Fact>
    Public Sub FilterShowsOnlyTheRowsOfTheGivenOwners()
        Run(Sub()
                Dim StrOther As String = NewOwner(1)
                Dim StrOwner As String = NewOwner(2)
                ' Only StrOwner's two rows show in the grid and in CODataTableFiltered.
                ' CODataTable still holds StrOther's row, and rows from earlier tests as well, so
                ' the Select is limited to these two owners to get 3.
                Assert.Equal(2, CGrid.CODataGridView.Rows.Count)
                Assert.All(CGrid.CODataTableFiltered.Rows.Cast(Of DataRow), Sub(ORow) Assert.Equal(StrOwner, ORow("OwnerID")))
                Assert.Equal(3, CGrid.CODataTable.Select("OwnerID IN ('" & StrOwner & "', '" & StrOther & "')").Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditedTextsReachTheRegister()
        Run(Sub()
                NewOwner(1)
                CGrid.CODataGridView.Rows(0).Cells("БГ").Value = "Текст"
                CGrid.CODataGridView.Rows(0).Cells("ENG").Value = "Text"
                ' FTablesCoordinate is called after the cells are edited. БГ is then expected in
                ' A05StrCaption and ENG in A06StrContent, and the full table's row, found by its
                ' ID key, must hold the same БГ text.
                CGrid.FTablesCoordinate()
                Assert.Equal(New String() {"Текст", "Text"}, {CRegister.FGetByKey(ID(0)).A05StrCaption, CRegister.FGetByKey(ID(0)).A06StrContent})
                Assert.Equal("Текст", CGrid.CODataTable.Rows.Find(ID(0))("БГ"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectChecksOneRowWithATextAtATime()
        Run(Sub()
                NewOwner(3)
                Dim OGridView As DataGridView = CGrid.CODataGridView
                OGridView.Rows(0).Cells("БГ").Value = "Първи"
                OGridView.Rows(1).Cells("БГ").Value = "Втори"
                ' Equals with True counts Nothing or DBNull as unchecked, so rows that were never
                ' checked read as False.
                Dim Checks = Function() OGridView.Rows.Cast(Of DataGridViewRow).Select(Function(ORow) Equals(ORow.Cells("CheckState").Value, True)).ToArray

                OGridView.CurrentCell = OGridView.Rows(0).Cells("БГ")
                ' FSelect works on the current row. Row 1 becoming checked leaves row 0 unchecked,
                ' so only one row holds a check. Row 2 has no БГ text, so FSelect is expected to
                ' return False and leave it unchecked.
                Assert.True(OContainer.FSelect)
                OGridView.CurrentCell = OGridView.Rows(1).Cells("БГ")
                Assert.True(OContainer.FSelect)
                Assert.Equal(New Boolean() {False, True, False}, Checks())

                OGridView.CurrentCell = OGridView.Rows(2).Cells("БГ")
                Assert.False(OContainer.FSelect)
                Assert.False(Checks()(2))
            End Sub)
    End Sub

End Class
