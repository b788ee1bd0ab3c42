''' <summary>
''' The main window. It holds the CPainter that paints the titled frame, the menu tree and the
''' pages.
''' </summary>
Public Class Form1
    Inherits System.Windows.Forms.Form

    Private COCPainter As CMainImplements.CPainter

    Public Sub New()
        MyBase.New()
        With Me
            .Text = "БЕНЕФИТ"
            .Size = New Size(1024, 768)
        End With
    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The screen size is read first: CPainter's Shared pages create text boxes whose caption
        ' column is sized from CScreen.FGetWidth.
        CMainImplements.CGenofond.CSessionInfo.CRunTime.CScreen.FSet()
        COCPainter = New CMainImplements.CPainter
        Me.Controls.Add(COCPainter)
        COCPainter.FInterfaceIni()
    End Sub
End Class
