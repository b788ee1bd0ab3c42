' Builds several designer panels: a two-grid browser, a text tool and a contact panel. In the
' browser, picking a group of mobile packets loads its packets, and picking a packet fills two
' tabs with matching timetable rows. The text tool turns typed departure times into source lines
' that add rows, and the contact panel has labels that open mail messages. Group selection goes
' through FRecoordinateGroups, which swaps the packet grid's data source and then calls
' FRecoordinate; packet selection calls FRecoordinate directly. FRecoordinate builds a new
' CRazpisanieExtracor for each day label from the shared CODataTableRazpisania.
' CTimeTablegenerator and CContacts need FInterfaceIni called before their controls appear.
Imports System
Imports System.Diagnostics
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Collections
Imports System.IO.IsolatedStorage
Partial Public Class CMainImplements

#Region "REALISATION Secondary Classes"

    Partial Protected Friend Class CDesigner

        Partial Protected Friend Class CMobilePackets
            Inherits UserControl

            ''' <summary>
            ''' Both key release and mouse release refresh the timetables, so moving the current row
            ''' with the arrow keys has the same effect as clicking it.
            ''' </summary>
            Private Sub CODataGridViewMobilePckets_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CODataGridViewMobilePckets.KeyUp
                FRecoordinate()
            End Sub
            Private Sub CODataGridViewMobilePckets_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CODataGridViewMobilePckets.MouseUp
                FRecoordinate()
            End Sub
            ''' <summary>
            ''' Rebuilds the two timetable tabs from the current packet row. The row's cells for
            ''' start line and start stop, together with a fixed day label, choose which rows of
            ''' CODataTableRazpisania each tab shows.
            ''' </summary>
            Private Function FRecoordinate() As Boolean
                ' The old extractors are disposed, which also takes them off their tabs.
                If CORazpisanieExtracorDelnik IsNot Nothing Then CORazpisanieExtracorDelnik.Dispose()
                If CORazpisanieExtracorPraznik IsNot Nothing Then CORazpisanieExtracorPraznik.Dispose()
                ' With no packet row (an unknown or empty group) both tabs stay empty.
                If CODataGridViewMobilePckets.CurrentCell Is Nothing Then Return False
                ' Clear empties the tab so the new extractor becomes its only child.
                COTabControlRazpisaniaTabPageDelnik.Controls.Clear()
                CORazpisanieExtracorDelnik = New CRazpisanieExtracor(CODataTableRazpisania, CStr(CODataGridViewMobilePckets.Rows(CODataGridViewMobilePckets.CurrentCell.RowIndex).Cells("Линия на градския транспорт начална").Value), _
                                                                                                                   CStr(CODataGridViewMobilePckets.Rows(CODataGridViewMobilePckets.CurrentCell.RowIndex).Cells("Спирка начална").Value), _
                                                                                                                   "ДЕЛНИК")
                COTabControlRazpisaniaTabPageDelnik.Controls.Add(CORazpisanieExtracorDelnik)

                COTabControlRazpisaniaTabPagePraznik.Controls.Clear()
                ' This uses the same line and stop as the first tab and differs only in the day
                ' label, so both tabs describe one packet.
                CORazpisanieExtracorPraznik = New CRazpisanieExtracor(CODataTableRazpisania, CStr(CODataGridViewMobilePckets.Rows(CODataGridViewMobilePckets.CurrentCell.RowIndex).Cells("Линия на градския транспорт начална").Value), _
                                                                                                                   CStr(CODataGridViewMobilePckets.Rows(CODataGridViewMobilePckets.CurrentCell.RowIndex).Cells("Спирка начална").Value), _
                                                                                                                   "ПРАЗНИК")
                COTabControlRazpisaniaTabPagePraznik.Controls.Add(CORazpisanieExtracorPraznik)
            End Function

            Private Sub CODataGridViewMobilePcketsGroups_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CODataGridViewMobilePcketsGroups.KeyUp
                FRecoordinateGroups()
            End Sub
            Private Sub CODataGridViewMobilePcketsGroups_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CODataGridViewMobilePcketsGroups.MouseUp
                FRecoordinateGroups()
            End Sub
            ''' <summary>
            ''' Maps the selected group name to one of four fixed packet tables, and any other name
            ''' clears the packet grid. It reads CurrentCell directly, so it relies on the group
            ''' grid having a current cell when the key or mouse event fires.
            ''' </summary>
            Private Function FRecoordinateGroups() As Boolean
                Dim OCurrentGroup As Object = CODataGridViewMobilePcketsGroups.Rows(CODataGridViewMobilePcketsGroups.CurrentCell.RowIndex).Cells("ГРУПА МОБИЛНИ ПАКЕТИ").Value

                If OCurrentGroup = "МЛАДОСТ" Then
                    CODataGridViewMobilePckets.DataSource = CODataTableMobilePcketsGroupsMladost
                ElseIf OCurrentGroup = "ЛЮЛИН" Then
                    CODataGridViewMobilePckets.DataSource = CODataTableMobilePcketsGroupsLulin
                ElseIf OCurrentGroup = "ДИАНАБАД" Then
                    CODataGridViewMobilePckets.DataSource = CODataTableMobilePcketsGroupsDianabad
                ElseIf OCurrentGroup = "ОВЧА КУПЕЛ" Then
                    CODataGridViewMobilePckets.DataSource = CODataTableMobilePcketsGroupsOvchaKupel
                Else
                    CODataGridViewMobilePckets.DataSource = Nothing
                End If

                ' Without this call the tabs would keep the timetables of a packet from the group
                ' that was shown before.
                FRecoordinate()
            End Function


        End Class


        ''' <summary>
        ''' Turns free text of departure times into eleven source lines. Each line adds one
        ''' timetable row made of line, stop, day label and 24 hourly cells.
        ''' </summary>
        Private Class CTimeTablegenerator
            Inherits UserControl
            ''' <summary>
            ''' The constructor only creates the controls; FInterfaceIni places them.
            ''' </summary>
            Sub New()
                COButton = New CGenofond.CInterfaceelements.CInterfaceelementBaseButton32("_1301", "ГЕНЕРИРАЙ")
                COTBDelnikPraznik = New CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox("", "ДЕЛНИК/ПРАЗНИК")
                COTBLinia = New CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox("", "ЛИНИЯ")
                COTBSpirka = New CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox("", "СПИРКА")
                COTB = New TextBox
            End Sub
            ''' <summary>
            ''' Must be called after construction. COTB becomes the multi-line scrolling area that
            ''' holds both the typed times and the generated output.
            ''' </summary>
            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(COTB)
                    .Controls.Add(COButton)
                    .Controls.Add(COTBLinia)
                    .Controls.Add(COTBSpirka)
                    .Controls.Add(COTBDelnikPraznik)
                End With

                With COTB
                    .Dock = DockStyle.Fill
                    .AutoSize = False
                    .Multiline = True
                    .ScrollBars = ScrollBars.Vertical
                End With

            End Function
            Private WithEvents COButton As CGenofond.CInterfaceelements.CInterfaceelementBaseButton32
            Private Sub COButton_CEventClick() Handles COButton.CEventClick
                FGenerate()
            End Sub
            Private COTBDelnikPraznik As CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox
            Private COTBLinia As CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox
            Private COTBSpirka As CGenofond.CInterfaceelements.CInterfaceelementBaseTextBox
            Private COTB As TextBox
            ''' <summary>
            ''' Reads times from COTB, sorts them and spreads them into a grid by hour and by order
            ''' within the hour. It then replaces the text with one line per grid row.
            ''' </summary>
            Private Function FGenerate() As Boolean
                Dim j As Integer = 0
                Dim k As Integer = 0
                Dim departure As Decimal = 0

                Dim row As Integer
                Dim hour As Integer
                Dim arr(,) As Object
                Dim previousHour As Integer = 0
                ' arr is indexed (row, hour). The row, 0 to 10, is a departure's position within
                ' its hour, and the hour, 0 to 24, is its whole hour. More than eleven departures
                ' in one hour, or an hour above 24, would index past these bounds.
                arr = New Object(10, 24) {}


                ' Line breaks become spaces and colons become dots. For example, "6:15", a line
                ' break and "7:05" become "6.15 7.05" before the split.
                COTB.Text = Replace(COTB.Text, vbCrLf, " ")
                COTB.Text = Replace(COTB.Text, ":", ".")

                Dim lst As New SortedList
                Dim words() As String
                words = Split(COTB.Text, " ")
                For j = 0 To words.Length - 1
                    ' Pieces shorter than three characters are skipped, such as the empty strings
                    ' between double spaces. Every other piece must convert with CDec.
                    If Len(Trim(words(j))) >= 3 Then
                        departure = CDec(Trim(words(j)))
                        ' The SortedList orders departures by value, so the typing order does not
                        ' matter. A repeated time makes Add throw because its keys must be unique.
                        lst.Add(departure, departure)
                    End If
                Next

                Dim result(10) As String
                ' Rows 0 to 10 are built and written out, one for each row of arr.
                For j = 0 To 10
                    ' Each line starts with the three text box values wrapped in asterisks. The
                    ' asterisks mark quote positions until the Replace below turns every asterisk
                    ' into a double quote.
                    result(j) = ".Rows.Add(New String() {*" & Trim(COTBLinia.FGetPresentation.A01StrText) & "*, *" & _
                                                                Trim(COTBSpirka.FGetPresentation.A01StrText) & "*, *" & _
                                                                Trim(COTBDelnikPraznik.FGetPresentation.A01StrText) & "*,"
                Next


                ' Example: 6.15, 6.40 and 7.05 give hours 6, 6 and 7. 6.15 goes to arr(0,6), and
                ' 6.40 to arr(1,6) because the hour repeats. 7.05 goes to arr(0,7) because the row
                ' restarts at each new hour.
                For j = 0 To lst.Count - 1
                    hour = Int(lst.GetByIndex(j))
                    If hour <> previousHour Then
                        row = 0
                        previousHour = hour
                    Else
                        row += 1
                    End If
                    arr(row, hour) = lst.GetByIndex(j)
                Next

                ' Only hours 1 to 24 are written, which gives 24 cells after the three leading
                ' values. Empty slots of arr hold Nothing, which compares as 0 and produces an
                ' empty pair of quotes.
                For k = 0 To 10
                    For j = 1 To 24
                        If arr(k, j) <> 0 Then
                            result(k) = result(k) & "*" & arr(k, j) & "*, "
                        Else
                            result(k) += "**,"
                        End If
                    Next
                    ' Drops the last character before the closing "})" is appended. That character
                    ' is the comma of a final empty cell or the trailing space of a final filled
                    ' cell.
                    result(k) = Mid(result(k), 1, Len(result(k)) - 1)

                    result(k) = Replace(result(k), "*", """")


                    result(k) += "})"
                Next

                'WRITE THE RESULT
                COTB.Text = ""
                For k = 0 To 10
                    COTB.Text += result(k) & vbCrLf
                Next
                ' Selecting everything lets the generated lines be copied in one step.
                COTB.SelectAll()
            End Function


        End Class
        ''' <summary>
        ''' Shows, in a read-only grid, only the rows of a timetable table that match one line, one
        ''' stop and one day label.
        ''' </summary>
        Private Class CRazpisanieExtracor
            Inherits UserControl

            Private ODatatable As DataTable
            Private CODataGridViewRazpisanie As New DataGridView
            Sub New(ByVal INODataTable As DataTable, ByVal InOStrLinia As String, ByVal InOstrSpirka As String, ByVal InOStrPraznikDelnik As String)
                With Me
                    .Dock = DockStyle.Fill
                    .Controls.Add(CODataGridViewRazpisanie)
                End With

                Dim lOWriteDataRow As Boolean
                Dim ORow As DataRow = Nothing
                lOWriteDataRow = True

                ' Clone copies the columns but not the rows. The source table is left unchanged,
                ' and the extractor works on its own filtered copy.
                ODatatable = INODataTable.Clone
                ODatatable.Rows.Clear()
                For Each ORow In INODataTable.Rows
                    lOWriteDataRow = True
                    ' A row is kept only when all three columns equal the arguments. The
                    ' comparisons are late-bound on Object values.
                    If ORow("Linia") <> InOStrLinia Then lOWriteDataRow = False
                    If ORow("Spirka") <> InOstrSpirka Then lOWriteDataRow = False
                    If ORow("DelnikPredpraznikPrazik") <> InOStrPraznikDelnik Then lOWriteDataRow = False

                    If lOWriteDataRow Then
                        ' ItemArray passes the values rather than the row, because a DataRow
                        ' cannot belong to two tables.
                        ODatatable.Rows.Add(ORow.ItemArray)
                    End If
                Next

                With CODataGridViewRazpisanie
                    .Dock = DockStyle.Fill
                    .BorderStyle = BorderStyle.None
                    .AlternatingRowsDefaultCellStyle.BackColor = Color.AliceBlue
                    .BorderStyle = BorderStyle.FixedSingle
                    .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                    .AllowUserToDeleteRows = False
                    .AllowUserToAddRows = False
                    .AllowUserToOrderColumns = False
                    .AllowUserToResizeRows = False
                    .ReadOnly = True

                    .DataSource = ODatatable

                    ' Columns are sized before the first seven are hidden. The indexing requires
                    ' the table to have at least seven columns.
                    .AutoResizeColumns(DataGridViewAutoSizeColumnsMode.DisplayedCells)
                    .Columns(0).Visible = False
                    .Columns(1).Visible = False
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                    .Columns(4).Visible = False
                    .Columns(5).Visible = False
                    .Columns(6).Visible = False

                End With
            End Sub

        End Class
        ''' <summary>
        ''' Two label strips, each opening a prefilled mail message in the default mail handler when
        ''' clicked.
        ''' </summary>
        Protected Friend Class CContacts
            Inherits UserControl

            Private OPanelContact01 As New Panel
            Private OPanelContact02 As New Panel
            Private WithEvents OLabelContact01 As New Label
            Private WithEvents OLabelContact02 As New Label
            Public Function FInterfaceIni() As Boolean
                With Me
                    .Dock = DockStyle.Fill
                    ' Both panels are docked Top, so the one added last, OPanelContact01, is laid
                    ' out first and sits above OPanelContact02.
                    .Controls.Add(OPanelContact02)
                    .Controls.Add(OPanelContact01)
                End With

                With OPanelContact01
                    .Padding = New Padding(CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0)
                    .Dock = DockStyle.Top
                    .Height = 27
                    .Controls.Add(OLabelContact01)
                End With

                With OPanelContact02
                    .Padding = New Padding(CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, CGenofond.CConstants.CInterface.SizesAndMargins.COIntPaddingStandart, 0)
                    .Dock = DockStyle.Top
                    .Height = 27
                    .Controls.Add(OLabelContact02)
                End With

                With OLabelContact01
                    .Dock = DockStyle.Fill
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.RoyalBlue
                    .ForeColor = Color.White
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Cursor = Cursors.Hand
                    .Text = "КООРДИНАТОР НА ПРОЕКТА СОФИЯ-БЪЛГАРИЯ - ДОЦЕНТ ИВАНА ПЕТРОВА, ИМЕЙЛ: mail@coordinator.example"
                End With

                With OLabelContact02
                    .Dock = DockStyle.Fill
                    .BorderStyle = BorderStyle.FixedSingle
                    .BackColor = Color.RoyalBlue
                    .ForeColor = Color.White
                    .TextAlign = ContentAlignment.MiddleCenter
                    .Cursor = Cursors.Hand
                    .Text = "ТЕХНИЧЕСКА ПОДДРЪЖКА - ГЕОРГИ ДИМИТРОВ, ИМЕЙЛ: mail@support.example"
                End With
            End Function

            Private Sub OLabelContact01_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OLabelContact01.MouseUp
                Dim ILCmd As String
                Dim LiMail As String = "mail@coordinator.example"
                Dim ILSubject As String = "Mail from BENEFIT Application User"
                Dim strMsg As String = "До доцент Ивана Петрова"

                ' The mailto URI carries the address, subject and body as query parts.
                ' Process.Start hands it to the program the shell has registered for mailto.
                ILCmd = "mailto:" & LiMail & "?subject=" & ILSubject & "&body=" & strMsg
                System.Diagnostics.Process.Start(ILCmd)
            End Sub
            Private Sub OLabelContact02_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles OLabelContact02.MouseUp

                Dim ILCmd As String
                Dim LiMail As String = "mail@support.example"
                Dim ILSubject As String = "Mail from BENEFIT Application User"
                Dim strMsg As String = "До Георги Димитров"

                ' Same URI form as the first label, differing only in address and body.
                ILCmd = "mailto:" & LiMail & "?subject=" & ILSubject & "&body=" & strMsg
                System.Diagnostics.Process.Start(ILCmd)

            End Sub
        End Class

    End Class
#End Region


End Class
