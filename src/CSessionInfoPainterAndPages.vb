' Holds part of a nested class tree: lookups and edits on a shared design-time object table, a
' cached main-form size, and the main painter with its pages. The painter builds a titled panel
' that holds a vertical splitter, puts a navigation tree in the left pane and fills it.
' Double-clicking a tree node adds the matching page to the right pane on first use, initializes
' it once and brings it to the front. Every control the painter uses is a Shared field, so one set
' of them exists for the whole process. CScreen's getters return zero until FSet has run.
Option Explicit On
Option Strict On
Option Infer Off

Imports System
Imports System.Collections
Imports System.Windows.Forms

Partial Public Class CMainImplements


    Partial Protected Friend Class CGenofond

        Partial Protected Friend Class CSessionInfo

            Partial Protected Friend Class CDesignTime

                Partial Protected Friend Class CHashtableObjectsAtDesignTimeAll
                    ''' <summary>
                    ''' Looks up the stored object by the incoming object's A02StrID and copies
                    ''' owner, A04LongPorednost, caption and content from the incoming object onto
                    ''' it. The ID itself is never changed. An unknown ID only shows a message box
                    ''' and leaves the table as it was.
                    ''' </summary>
                    Public Shared Function FAlter(ByVal INOCObjectDesignTimeToProceed As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase) As Boolean
                        If COHashtable.Contains(INOCObjectDesignTimeToProceed.A02StrID) = False Then
                            MsgBox("On Global Register Alter - Missing Design Time Base Object ID!!!")
                        Else
                            ' Hashtable.Item returns Object, so the entry is cast back to the base
                            ' design-time type before its fields are written.
                            Dim LoNOCObjectToAlter As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase = CType(COHashtable.Item(INOCObjectDesignTimeToProceed.A02StrID), CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase)

                            LoNOCObjectToAlter.A03StrIDOwner = INOCObjectDesignTimeToProceed.A03StrIDOwner

                            LoNOCObjectToAlter.A04LongPorednost = INOCObjectDesignTimeToProceed.A04LongPorednost
                            LoNOCObjectToAlter.A05StrCaption = INOCObjectDesignTimeToProceed.A05StrCaption
                            LoNOCObjectToAlter.A06StrContent = INOCObjectDesignTimeToProceed.A06StrContent
                        End If
                    End Function
                    ''' <summary>
                    ''' Returns the shared table itself, not a copy, so any change a caller makes to
                    ''' it changes the registry.
                    ''' </summary>
                    Public Shared Function FGetAll() As Hashtable
                        Return COHashtable
                    End Function
                    ''' <summary>
                    ''' A key that is not in the table gives Nothing, because Hashtable.Item returns
                    ''' Nothing and CType passes it through. A Nothing key makes Hashtable throw
                    ''' ArgumentNullException.
                    ''' </summary>
                    Public Shared Function FGetByKey(ByVal InOStrKey As String) As CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase
                        Return CType(COHashtable.Item(InOStrKey), CGenofond.CObjectsDefinitions.CDesignTime.CObjectDesighTimeAbstractionBase)
                    End Function
                    ''' <summary>
                    ''' Hashtable.Count is an Integer and widens to Long here.
                    ''' </summary>
                    Public Shared Function FGetCount() As Long
                        Return COHashtable.Count
                    End Function
                End Class

            End Class

            Protected Friend Class CRunTime

                ''' <summary>
                ''' Caches the main form's width and height in shared fields so other code can read
                ''' them without touching the form.
                ''' </summary>
                Protected Friend Class CScreen
                    Private Shared OIntWidth As Integer = 0
                    Private Shared OIntHeight As Integer = 0

                    ''' <summary>
                    ''' Must run before FGetWidth or FGetHeight give real values, and must run again
                    ''' after the form is resized, because the cached numbers never refresh on their
                    ''' own.
                    ''' </summary>
                    Public Shared Function FSet() As Boolean
                        OIntWidth = My.Forms.Form1.Width
                        OIntHeight = My.Forms.Form1.Height
                    End Function
                    Public Shared Function FGetWidth() As Integer
                        Return OIntWidth
                    End Function
                    Public Shared Function FGetHeight() As Integer
                        Return OIntHeight
                    End Function
                End Class

            End Class

        End Class

    End Class


    ''' <summary>
    ''' Main navigation view: a titled panel around a splitter, the tree on the left and the page
    ''' chosen in the tree on the right.
    ''' </summary>
    Protected Friend Class CPainter
        Inherits UserControl

        ''' <summary>
        ''' WithEvents on a Shared field lets the Shared handler below receive the tree's
        ''' DoubleClick.
        ''' </summary>
        Private Shared WithEvents COTreeView As New TreeView

        ''' <summary>
        ''' Shared, like the page fields below. A WinForms control has only one parent, so
        ''' initializing a second painter would move these controls away from the first.
        ''' </summary>
        Private Shared COSplitContainer As New CGenofond.CInterfaceelements.CInterfaceElementBaseParagraphSplitterVertical
        Private Shared COCPanelWithTitul As New CGenofond.CInterfaceelements.CInterfaceElementBasePageWithTitul
        Private CControlsForSplitter() As Control


        ''' <summary>
        ''' The pages are created when the class is first used but are only added to the right pane
        ''' and initialized when their node is first double-clicked.
        ''' </summary>
        Private Shared COCDesignerCSCGM As New CDesigner.CSCGM
        Private Shared COProjectHomePage As New CDesigner.CProjectHomePage
        Private Shared COCMobilePackets As New CDesigner.CMobilePackets
        Private Shared COCContacts As New CDesigner.CContacts


        ''' <summary>
        ''' Builds the painter in order: titled panel into the control, splitter into its content,
        ''' tree into the left pane, tree styling, then the nodes. Each call adds four more nodes,
        ''' so it is meant to run once.
        ''' </summary>
        Public Function FInterfaceIni() As Boolean
            Me.Dock = DockStyle.Fill
            Me.Controls.Add(COCPanelWithTitul)

            COCPanelWithTitul.FInterfaceIni()
            COCPanelWithTitul.CPCaption = "БЕНЕФИТ - ПРОЕКТ ЗА ПОДОБРЯВАНЕ НА ГРАДСКАТА МОБИЛНОСТ"
            COCPanelWithTitul.CPContent.Add(COSplitContainer)

            With COSplitContainer
                .FInterfaceIni()
                .COPanelLeft.Controls.Add(COTreeView)
            End With

            With COTreeView
                .BorderStyle = BorderStyle.None
                .Dock = DockStyle.Fill
                .BackColor = CGenofond.CConstants.CInterface.CColors.COColorInterfaceElementCommonBackColor
                ' The image list must be set on the tree, because the nodes added in FTVPaint name
                ' their images by key in this list.
                .ImageList = CGenofond.CSharedObjects.CImageListImageList48X48.CPExpose
                .ShowRootLines = False
                .ItemHeight = CGenofond.CConstants.CInterface.SizesAndMargins.COIntTreeViewItemHeight32
            End With

            ' Filling the tree last means the styling and image list are already in place when the
            ' first node is selected.
            FTVPaint()

        End Function


        Private Shared Function FTVPaint() As Boolean
            With COTreeView
                ' Each Add takes a key, the shown text, the image key and the selected-image key.
                ' The returned node then gets the Tag that the double-click handler dispatches on.
                .Nodes.Add("02", "Официален сайт на проекта", "_4301", "_4302").Tag = "01"
                .Nodes.Add("04", "ЦГМ - разписания и маршрути", "_4501", "_4502").Tag = "02"
                .Nodes.Add("05", "Мобилни пакети и разписания", "_4801", "_4802").Tag = "03"
                .Nodes.Add("06", "Предложения и контакти", "_4701", "_4702").Tag = "04"
                ' Selects by key, so "02" picks the first node, the one tagged "01" for the
                ' project site.
                .SelectedNode = .Nodes.Item("02")
            End With
        End Function

        ''' <summary>
        ''' Dispatch reads each node's Tag, not its key, so the keys "02", "04", "05" and "06"
        ''' never pick a page. Tag "01" opens the project site, "02" the timetables, "03" the
        ''' mobile packets and "04" the contacts.
        ''' </summary>
        Private Shared Sub COTreeView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles COTreeView.DoubleClick
            ' Double-clicking empty space, or a node without a Tag, does nothing.
            If COTreeView.SelectedNode Is Nothing OrElse COTreeView.SelectedNode.Tag Is Nothing Then : Exit Sub
            End If


            ' A Tag matching none of the four cases also does nothing, and the page that was in
            ' front stays there.
            Select Case COTreeView.SelectedNode.Tag.ToString
                Case "01"
                    ' The Contains check makes each page's FInterfaceIni run only once, the first
                    ' time the page lands in the right pane. A second run would add the page's
                    ' children again.
                    If COSplitContainer.COPanelRight.Controls.Contains(COProjectHomePage) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COProjectHomePage)
                        COProjectHomePage.FInterfaceIni()
                    End If
                    ' All pages dock Fill in the same pane, so the one brought to the front is the
                    ' one the user sees. Pages opened earlier stay underneath and keep their
                    ' state.
                    COProjectHomePage.BringToFront()
                Case "02"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCDesignerCSCGM) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCDesignerCSCGM)
                        COCDesignerCSCGM.FInterfaceIni()
                    End If
                    COCDesignerCSCGM.BringToFront()
                Case "03"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCMobilePackets) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCMobilePackets)
                        COCMobilePackets.FInterfaceIni()
                    End If
                    COCMobilePackets.BringToFront()
                Case "04"
                    If COSplitContainer.COPanelRight.Controls.Contains(COCContacts) = False Then
                        COSplitContainer.COPanelRight.Controls.Add(COCContacts)
                        COCContacts.FInterfaceIni()
                    End If
                    COCContacts.BringToFront()
            End Select

        End Sub


    End Class


    Partial Protected Friend Class CDesigner

        ''' <summary>
        ''' Page showing the timetable and route site in an embedded WebBrowser.
        ''' </summary>
        Protected Friend Class CSCGM
            Inherits UserControl


            Private CoWebBrowser As New WebBrowser

            Public Sub New()

            End Sub

            ''' <summary>
            ''' Adds the browser to the page and starts navigation. WebBrowser.Navigate is
            ''' asynchronous, so the page appears before the content has loaded.
            ''' </summary>
            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(CoWebBrowser)
                End With

                With CoWebBrowser
                    .Dock = DockStyle.Fill
                    .Navigate("http://sched.transit.example/test/wwwroot/")
                End With

            End Function
        End Class


        ''' <summary>
        ''' Page showing the project's official site in an embedded WebBrowser, built the same way
        ''' as CSCGM.
        ''' </summary>
        Protected Friend Class CProjectHomePage
            Inherits UserControl


            Private CoWebBrowser As New WebBrowser

            Public Sub New()

            End Sub

            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(CoWebBrowser)
                End With

                With CoWebBrowser
                    .Dock = DockStyle.Fill
                    .Navigate("http://www.mobility-project.example/")
                End With

            End Function
        End Class


        Partial Protected Friend Class CMobilePackets
            Inherits UserControl

            ''' <summary>
            ''' The left grid lists the packet groups. The right grid lists the packets of one
            ''' group.
            ''' </summary>
            Private WithEvents CODataGridViewMobilePcketsGroups As New DataGridView
            Private WithEvents CODataGridViewMobilePckets As New DataGridView
            Private CORazpisanieExtracorDelnik As CRazpisanieExtracor
            Private CORazpisanieExtracorPraznik As CRazpisanieExtracor


            ''' <summary>
            ''' The groups table has one column of group names. The four tables after it each hold
            ''' the packets of one group, as line and starting stop.
            ''' </summary>
            Private WithEvents CODataTableMobilePcketsGroups As New DataTable
            Private CODataTableMobilePcketsGroupsMladost As New DataTable
            Private CODataTableMobilePcketsGroupsLulin As New DataTable
            Private CODataTableMobilePcketsGroupsDianabad As New DataTable
            Private CODataTableMobilePcketsGroupsOvchaKupel As New DataTable
            ''' <summary>
            ''' Timetable rows with line, stop and day type, then one text cell for each hour from 1
            ''' to 24.
            ''' </summary>
            Private CODataTableRazpisania As New DataTable
            ''' <summary>
            ''' Four tabs: working day, eve of holiday, holiday and the generator.
            ''' </summary>
            Private COTabControlRazpisania As New TabControl
            Private COTabControlRazpisaniaTabPageDelnik As New TabPage
            Private COTabControlRazpisaniaTabPagePredpraznik As New TabPage
            Private COTabControlRazpisaniaTabPagePraznik As New TabPage
            Private COTabControlRazpisaniaGenerator As New TabPage
            Private COPanel01 As New Panel
            Private COPanel02 As New Panel
            Private COCTimeTablegenerator As New CTimeTablegenerator

            Public Sub New()

            End Sub

            ''' <summary>
            ''' Builds the page: the groups and packets grids above, the timetable tabs and the
            ''' generator below. The tables hold a small sample in the form the generator writes.
            ''' </summary>
            Public Function FInterfaceIni() As Boolean
                ' OIntHour only numbers the hour columns below.
                Dim OIntHour As Integer
                Dim ODataGridView As DataGridView
                Dim ODataTable As DataTable

                With Me
                    .Dock = DockStyle.Fill
                    ' The panel added last docks first, so the grids take the top.
                    .Controls.Add(COPanel02)
                    .Controls.Add(COPanel01)
                End With

                ' A fixed 200-pixel strip at the top holds both grids. The groups grid is added
                ' last, so it docks Left first and the packets grid fills what is left.
                With COPanel01
                    .Dock = DockStyle.Top
                    .Height = 200
                    .Controls.Add(CODataGridViewMobilePckets)
                    .Controls.Add(CODataGridViewMobilePcketsGroups)
                End With

                ' Shared setup for both grids: read-only, whole-row selection, no adding, deleting
                ' or row resizing, and columns stretched to the grid width.
                For Each ODataGridView In New DataGridView() {CODataGridViewMobilePcketsGroups, CODataGridViewMobilePckets}
                    With ODataGridView
                        .Dock = DockStyle.Fill
                        .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
                        .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                        .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
                        .AllowUserToDeleteRows = False
                        .AllowUserToAddRows = False
                        .AllowUserToResizeRows = False
                        .ReadOnly = True
                    End With
                Next

                ' Overrides the Fill set in the loop, so the groups grid becomes a 250-pixel
                ' column on the left.
                With CODataGridViewMobilePcketsGroups
                    .Dock = DockStyle.Left
                    .Width = 250
                End With

                With COPanel02
                    .Dock = DockStyle.Fill
                    .Controls.Add(COTabControlRazpisania)
                End With

                COTabControlRazpisaniaTabPageDelnik.Text = "ДЕЛНИК"
                COTabControlRazpisaniaTabPagePredpraznik.Text = "ПРЕДПРАЗНИК"
                COTabControlRazpisaniaTabPagePraznik.Text = "ПРАЗНИК"
                COTabControlRazpisaniaGenerator.Text = "ГЕНЕРАТОР"
                With COTabControlRazpisania
                    .Dock = DockStyle.Fill
                    .TabPages.AddRange(New TabPage() {COTabControlRazpisaniaTabPageDelnik, COTabControlRazpisaniaTabPagePredpraznik, COTabControlRazpisaniaTabPagePraznik, COTabControlRazpisaniaGenerator})
                End With

                ' The generator is initialized before it is placed on its tab.
                COCTimeTablegenerator.FInterfaceIni()
                COTabControlRazpisaniaGenerator.Controls.Add(COCTimeTablegenerator)

                ' The group names are the values FRecoordinateGroups matches.
                With CODataTableMobilePcketsGroups
                    .Columns.Add("ГРУПА МОБИЛНИ ПАКЕТИ")
                    .Rows.Add("МЛАДОСТ")
                    .Rows.Add("ЛЮЛИН")
                    .Rows.Add("ДИАНАБАД")
                    .Rows.Add("ОВЧА КУПЕЛ")
                End With

                ' Each packet is the line and stop that FRecoordinate reads.
                For Each ODataTable In New DataTable() {CODataTableMobilePcketsGroupsMladost, CODataTableMobilePcketsGroupsLulin, CODataTableMobilePcketsGroupsDianabad, CODataTableMobilePcketsGroupsOvchaKupel}
                    ' Columns added by name only default to String, so every packet cell is text.
                    ODataTable.Columns.Add("Линия на градския транспорт начална")
                    ODataTable.Columns.Add("Спирка начална")
                Next
                CODataTableMobilePcketsGroupsMladost.Rows.Add("76", "Метростанция Младост 1")
                CODataTableMobilePcketsGroupsMladost.Rows.Add("111", "Метростанция Младост 1")
                CODataTableMobilePcketsGroupsLulin.Rows.Add("77", "Метростанция Люлин")
                CODataTableMobilePcketsGroupsDianabad.Rows.Add("76", "Дианабад")
                CODataTableMobilePcketsGroupsOvchaKupel.Rows.Add("260", "Овча купел")

                ' The row CTimeTablegenerator writes: line, stop and day, then one cell for each
                ' hour 1 to 24.
                With CODataTableRazpisania
                    .Columns.Add("Linia")
                    .Columns.Add("Spirka")
                    .Columns.Add("DelnikPredpraznikPrazik")
                    ' Hour columns are named "1" to "24" through CStr, so after the three leading
                    ' columns the column name equals the hour.
                    For OIntHour = 1 To 24
                        .Columns.Add(CStr(OIntHour))
                    Next
                    ' Each array has exactly 27 values: 3 leading ones, then 24 hours. The hour-N
                    ' cell holds the departure in that hour. Here four empty cells cover hours 1
                    ' to 4, "5.10" lands in column "5", "20.10" in column "20", and the last four
                    ' are empty for hours 21 to 24. A String() widens to Object() under Option
                    ' Strict, so it becomes the row's value array, not one value.
                    .Rows.Add(New String() {"76", "Метростанция Младост 1", "ДЕЛНИК","","","","","5.10", "6.10", "7.10", "8.10", "9.10", "10.10", "11.10", "12.10", "13.10", "14.10", "15.10", "16.10", "17.10", "18.10", "19.10", "20.10", "","","",""})
                    .Rows.Add(New String() {"76", "Метростанция Младост 1", "ДЕЛНИК","","","","","5.40", "6.40", "7.40", "8.40", "9.40", "10.40", "11.40", "12.40", "13.40", "14.40", "15.40", "16.40", "17.40", "18.40", "19.40", "20.40", "","","",""})
                    ' A holiday row starts one hour later. Five empties push "6.10" into column
                    ' "6", so this row has 15 times where the working-day row has 16.
                    .Rows.Add(New String() {"76", "Метростанция Младост 1", "ПРАЗНИК","","","","","","6.10", "7.10", "8.10", "9.10", "10.10", "11.10", "12.10", "13.10", "14.10", "15.10", "16.10", "17.10", "18.10", "19.10", "20.10", "","","",""})
                    .Rows.Add(New String() {"111", "Метростанция Младост 1", "ДЕЛНИК","","","","","5.25", "6.25", "7.25", "8.25", "9.25", "10.25", "11.25", "12.25", "13.25", "14.25", "15.25", "16.25", "17.25", "18.25", "19.25", "20.25", "","","",""})
                    .Rows.Add(New String() {"111", "Метростанция Младост 1", "ДЕЛНИК","","","","","5.55", "6.55", "7.55", "8.55", "9.55", "10.55", "11.55", "12.55", "13.55", "14.55", "15.55", "16.55", "17.55", "18.55", "19.55", "20.55", "","","",""})
                    .Rows.Add(New String() {"111", "Метростанция Младост 1", "ПРАЗНИК","","","","","","6.25", "7.25", "8.25", "9.25", "10.25", "11.25", "12.25", "13.25", "14.25", "15.25", "16.25", "17.25", "18.25", "19.25", "20.25", "","","",""})
                    ' This line has no hour-5 departure on working days, so its first time sits in
                    ' column "6".
                    .Rows.Add(New String() {"77", "Метростанция Люлин", "ДЕЛНИК","","","","","","6.00", "7.00", "8.00", "9.00", "10.00", "11.00", "12.00", "13.00", "14.00", "15.00", "16.00", "17.00", "18.00", "19.00", "20.00", "","","",""})
                    .Rows.Add(New String() {"77", "Метростанция Люлин", "ДЕЛНИК","","","","","","6.30", "7.30", "8.30", "9.30", "10.30", "11.30", "12.30", "13.30", "14.30", "15.30", "16.30", "17.30", "18.30", "19.30", "20.30", "","","",""})
                    ' Six empties start this holiday row at column "7": 3 + 6 + 14 + 4 makes the
                    ' same 27 values.
                    .Rows.Add(New String() {"77", "Метростанция Люлин", "ПРАЗНИК","","","","","","","7.00", "8.00", "9.00", "10.00", "11.00", "12.00", "13.00", "14.00", "15.00", "16.00", "17.00", "18.00", "19.00", "20.00", "","","",""})
                    .Rows.Add(New String() {"76", "Дианабад", "ДЕЛНИК","","","","","5.20", "6.20", "7.20", "8.20", "9.20", "10.20", "11.20", "12.20", "13.20", "14.20", "15.20", "16.20", "17.20", "18.20", "19.20", "20.20", "","","",""})
                    .Rows.Add(New String() {"76", "Дианабад", "ДЕЛНИК","","","","","5.50", "6.50", "7.50", "8.50", "9.50", "10.50", "11.50", "12.50", "13.50", "14.50", "15.50", "16.50", "17.50", "18.50", "19.50", "20.50", "","","",""})
                    .Rows.Add(New String() {"76", "Дианабад", "ПРАЗНИК","","","","","","6.20", "7.20", "8.20", "9.20", "10.20", "11.20", "12.20", "13.20", "14.20", "15.20", "16.20", "17.20", "18.20", "19.20", "20.20", "","","",""})
                    .Rows.Add(New String() {"260", "Овча купел", "ДЕЛНИК","","","","","","6.15", "7.15", "8.15", "9.15", "10.15", "11.15", "12.15", "13.15", "14.15", "15.15", "16.15", "17.15", "18.15", "19.15", "20.15", "","","",""})
                    .Rows.Add(New String() {"260", "Овча купел", "ДЕЛНИК","","","","","","6.45", "7.45", "8.45", "9.45", "10.45", "11.45", "12.45", "13.45", "14.45", "15.45", "16.45", "17.45", "18.45", "19.45", "20.45", "","","",""})
                    .Rows.Add(New String() {"260", "Овча купел", "ПРАЗНИК","","","","","","","7.15", "8.15", "9.15", "10.15", "11.15", "12.15", "13.15", "14.15", "15.15", "16.15", "17.15", "18.15", "19.15", "20.15", "","","",""})
                End With

                ' The packets grid opens on the first group's packets.
                CODataGridViewMobilePcketsGroups.DataSource = CODataTableMobilePcketsGroups
                ' Only the Младост packets are bound here. The other three group tables reach a
                ' grid only if other code rebinds it.
                CODataGridViewMobilePckets.DataSource = CODataTableMobilePcketsGroupsMladost
            End Function

        End Class

    End Class
End Class
