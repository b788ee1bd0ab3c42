Imports System.Collections.Generic
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper: runs the program's main window on one UI thread, as the program does, and
''' passes the tests' work to that thread.
''' </summary>
Friend Module CUi

    Private OForm As BENEFIT.Form1
    Private ReadOnly OLock As New Object
    ''' <summary>The menu item selected when the window was first shown, before any test acted.</summary>
    Public StartSelectedNode As TreeNode

    ''' <summary>The program's own Form1, shown once for the whole test run.</summary>
    Public ReadOnly Property MainForm() As BENEFIT.Form1
        Get
            SyncLock OLock
                If OForm Is Nothing Then
                    Dim OShown As New ManualResetEvent(False)
                    Dim OThread As New Thread(
                        Sub()
                            OForm = BENEFIT.My.MyProject.Forms.Form1
                            AddHandler OForm.Shown,
                                Sub()
                                    StartSelectedNode = Find(Of TreeView)(OForm).SelectedNode
                                    OShown.Set()
                                End Sub
                            Application.Run(OForm)
                        End Sub)
                    OThread.IsBackground = True
                    OThread.SetApartmentState(ApartmentState.STA)
                    OThread.Start()
                    OShown.WaitOne()
                End If
                Return OForm
            End SyncLock
        End Get
    End Property

    Public Sub Run(ByVal OAction As Action)
        MainForm.Invoke(OAction)
    End Sub

    ''' <summary>Runs OAction on the UI thread, closes each message box it shows and returns the first one's text.</summary>
    Public Function RunClosingMessageBox(ByVal OAction As Action) As String
        Dim StrText As String = Nothing
        Run(Sub()
                Dim OTimer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler OTimer.Tick,
                    Sub()
                        For Each OOpen As Form In Application.OpenForms
                            If OOpen.GetType.Name = "MessageBoxForm" Then
                                If StrText Is Nothing Then StrText = CStr(OOpen.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(OOpen))
                                OOpen.Close()
                                Exit For
                            End If
                        Next
                    End Sub
                OTimer.Start()
                OAction()
                OTimer.Dispose()
            End Sub)
        Return StrText
    End Function

    ''' <summary>Shows a control in a window of its own, as the program's pages are shown.</summary>
    Public Function Shown(Of T As Control)(ByVal OControl As T) As T
        Dim OHost As New Form
        OHost.Controls.Add(OControl)
        OHost.Show()
        Return OControl
    End Function

    ''' <summary>Raises a control's event through its protected On... method, as a user's action does.</summary>
    Public Sub Raise(ByVal OControl As Control, ByVal StrMethod As String, ByVal OArgs As EventArgs)
        GetType(Control).GetMethod(StrMethod, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, New Type() {OArgs.GetType}, Nothing).Invoke(OControl, New Object() {OArgs})
    End Sub

    Public Sub Click(ByVal OControl As Control)
        Raise(OControl, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
    End Sub

    ''' <summary>All controls of type T below ORoot, in the order of their collections.</summary>
    Public Function FindAll(Of T As Control)(ByVal ORoot As Control) As List(Of T)
        Dim OResult As New List(Of T)
        For Each OChild As Control In ORoot.Controls
            If TypeOf OChild Is T Then OResult.Add(DirectCast(OChild, T))
            OResult.AddRange(FindAll(Of T)(OChild))
        Next
        Return OResult
    End Function

    Public Function Find(Of T As Control)(ByVal ORoot As Control) As T
        Return FindAll(Of T)(ORoot)(0)
    End Function

    ''' <summary>Double-clicks the menu item with the given Tag and returns the page in front of the right panel.</summary>
    Public Function OpenMenuItem(ByVal StrTag As String) As Control
        Dim OTree As TreeView = Find(Of TreeView)(MainForm)
        For Each ONode As TreeNode In OTree.Nodes
            If CStr(ONode.Tag) = StrTag Then OTree.SelectedNode = ONode
        Next
        Raise(OTree, "OnDoubleClick", EventArgs.Empty)
        Return Find(Of BENEFIT.CMainImplements.CGenofond.CInterfaceelements.CInterfaceElementBaseParagraphSplitterVertical)(MainForm).COPanelRight.Controls(0)
    End Function

End Module
