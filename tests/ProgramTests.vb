
<Collection("Program")>
Public Class ProgramTests
    ' The main window loads (ribbon joined, drawing in tab 0) and a ribbon item reaches its Case:
    ' the vertex combo carries command 120, which puts the drawing back to the select tool.
    <Fact>
    Public Sub MainFormLoadsAndRibbonCommandReachesItsCase()
        Dim forms = hydrologicrisk.My.MyProject.Forms
        Dim mdi = forms.MDIForm1
        Try
            mdi.Show()
            Application.DoEvents()
            Assert.Same(forms.Form_Disegno, mdi.ClosableTabControl1.TabPages(0).Controls(0))
            forms.Form_Disegno.STool = hydrologicrisk.Form_Disegno.STATOPULSANTI.TPAN
            mdi.RCB_InputVertici.SelectedIndex = -1
            Assert.Equal(hydrologicrisk.Form_Disegno.STATOPULSANTI.TSELECT, forms.Form_Disegno.STool)
        Finally
            mdi.Close()
            For i = 1 To 20
                Application.DoEvents()
                Threading.Thread.Sleep(25)
            Next
        End Try
    End Sub
End Class
