Imports System.Reflection

' One test a job of the Vendor Summary screen, through the screen as the menu opens it.
Public Class JobTests
    ''' <summary>
    ''' Expected December 2026 rows for branch 1 from LoadData's entries: V001 opens at -100, buys
    ''' 50 + 15 and pays 30, so it closes at -100 - 65 + 30 = -135. V002 opens at 20 from the
    ''' November link and closes at 20 - 70 + 8 = -42. Entries whose last value is 1 or 2 add
    ''' nothing, and V003, which has no entries, is not listed.
    ''' </summary>
    Private ReadOnly Report As String() = {"V001|Alpha Supplies|-100|65|30|-135", "V002|Beta Traders|20|70|8|-42", "|TOTAL:|-80|135|38|-177"}

    <Fact>
    Public Sub Open_SetsTitleRightsDateRangeAndBranches()
        Using frm = Open()
            Assert.Equal("Vendor Summary @ Test Co (TESTER) Rel. 1.0.0.0", frm.Text)
            Assert.True(frm.cmdPrnt.Visible)
            ' The range comes from the datefm.txt and dateto.txt files that Open writes.
            Assert.Equal(#12/1/2026#, frm.datefm.Value.Date)
            Assert.Equal(#12/31/2026#, frm.dateto.Value.Date)
            Assert.Equal({"1 - Head Office", "2 - Branch Two"}, frm.BranchList.Items.Cast(Of Object).Select(Function(i) i.ToString()))
            ' Only the session's branch, sBranCode "1", starts checked.
            Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer))
            Assert.True(frm.BranchList.Visible AndAlso frm.BranAll.Visible AndAlso frm.BranDefault.Visible)
        End Using
        ' Setting the fourth flag of sAccess to 0 hides Print, and a single branch hides the
        ' branch list and its two buttons.
        sAccess = "1110111"
        snoofbranches = 1
        Using frm As New POVendSmry
            frm.Show()
            Assert.False(frm.cmdPrnt.Visible)
            Assert.False(frm.BranchList.Visible OrElse frm.BranAll.Visible OrElse frm.BranDefault.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub Show_ListsVendorsWithTotalAndSavesDateRange()
        Using frm = Open()
            ' With the saved range gone, showing the report must write both files again in
            ' yyyy-MM-dd form.
            File.Delete(Path.Combine(ParamDir, "datefm.txt"))
            File.Delete(Path.Combine(ParamDir, "dateto.txt"))
            frm.cmdShow.PerformClick()
            Assert.Equal(Report, Rows(frm))
            ' The total row, the third, is shaded light gray.
            Assert.Equal(Color.LightGray, frm.DataGridView1.Rows(2).DefaultCellStyle.BackColor)
            Assert.Equal("2026-12-01", File.ReadAllText(Path.Combine(ParamDir, "datefm.txt")))
            Assert.Equal("2026-12-31", File.ReadAllText(Path.Combine(ParamDir, "dateto.txt")))
            ' the closing carries into the next period's opening
            frm.datefm.Value = #1/1/2027#
            frm.dateto.Value = #1/31/2027#
            frm.cmdShow.PerformClick()
            ' January opens at December's closings, -135 and -42, and V001's single January
            ' purchase of 11 gives -146.
            Assert.Equal({"V001|Alpha Supplies|-135|11|0|-146", "V002|Beta Traders|-42|0|0|-42", "|TOTAL:|-177|11|0|-188"}, Rows(frm))
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_PutsChosenVendorIntoTheBox()
        Using frm = Open()
            Dim listed As New List(Of String)
            ' Builds an answer for the lookup dialog that records the codes it lists, makes the
            ' given code's row current and presses OK.
            Dim choose = Function(code As String) New Action(Of Form)(
                Sub(f)
                    Dim grid = CType(f, frmHelp).DataGridView1
                    listed = grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("acctcode").Value)).ToList()
                    grid.CurrentCell = grid.Rows(listed.IndexOf(code)).Cells("acctcode")
                    CType(f, frmHelp).cmdOK.PerformClick()
                End Sub)
            Dialogs(Sub() frm.h_acctcdfm.PerformClick(), choose("V002"))
            Assert.Equal("V002", frm.acctcdfm.Text)
            ' Only branch 1's VENDORS accounts are offered: C001 is CASH and V009 belongs to
            ' branch 2.
            Assert.Equal({"V001", "V002", "V003"}, listed)
            ' F2 is raised through the protected OnKeyDown, as a key press on the To box would
            ' raise it.
            Dim onKeyDown = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
            Dialogs(Sub() onKeyDown.Invoke(frm.acctcdto, {New KeyEventArgs(Keys.F2)}), choose("V003"))
            Assert.Equal("V003", frm.acctcdto.Text)
            ' closed without a choice: the box keeps what it had
            Dialogs(Sub() frm.h_acctcdto.PerformClick())
            Assert.Equal("V003", frm.acctcdto.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Print_ShowsTheReportAsHtml()
        Using frm = Open()
            frm.cmdShow.PerformClick()
            Dim shown As Form = Nothing
            ' The only form Print opens is the ShowHTMLRpt, titled Report.
            Assert.Equal({"Report"}, Dialogs(Sub() frm.cmdPrnt.PerformClick(), Sub(f) shown = f))
            Assert.IsType(Of ShowHTMLRpt)(shown)
            ' Mono's WebBrowser has no engine and keeps no DocumentText: read what Print hands it.
            Dim html As String = frm.GetType().GetMethod("ConvertToHtmlFile", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
            For Each part In {"<h1>Test Co", "Vendor Summary", "For the period : 01/Dec/2026 - 31/Dec/2026", ">VENDOR-CODE<", ">CLOSING<", ">Beta Traders<", ">TOTAL:<", ">-80<"}
                Assert.Contains(part, html)
            Next
            ' The SeqNo column is left out of the HTML.
            Assert.DoesNotContain(">SeqNo<", html)
        End Using
    End Sub

    <Fact>
    Public Sub ExportToExcel_WritesTheGridToTheChosenFile()
        Dim target As String = Path.Combine(StartupPath, "export.xls")
        File.Delete(target)
        Using frm = Open()
            frm.cmdShow.PerformClick()
            Dialogs(Sub() frm.ExportToExcelToolStripMenuItem.PerformClick(),
                    Sub(f)
                        ' The save dialog offers POVendSmry.xls in its name box; the test types
                        ' the target path there and presses the dialog's accept button.
                        f.Controls.OfType(Of ComboBox).Single(Function(c) c.Text = "POVendSmry.xls").Text = target
                        CType(f.AcceptButton, Button).PerformClick()
                    End Sub)
        End Using
        ' Every field is quoted and the headers come first; vendor amounts keep four decimals,
        ' while the total row has none and an empty code.
        Assert.Equal({"""S.No."",""VENDOR-CODE"",""VENDOR-NAME"",""OPENING"",""PURCHASES"",""PAYMENTS"",""CLOSING""",
                      """1"",""V001"",""Alpha Supplies"",""-100.0000"",""65.0000"",""30.0000"",""-135""",
                      """2"",""V002"",""Beta Traders"",""20.0000"",""70.0000"",""8.0000"",""-42""",
                      """3"","""",""TOTAL:"",""-80"",""135"",""38"",""-177"""}, File.ReadAllLines(target))
    End Sub

    <Fact>
    Public Sub SelectAllAndDefault_CheckBranches()
        Using frm = Open()
            frm.BranAll.PerformClick()
            Assert.Equal({0, 1}, frm.BranchList.CheckedIndices.Cast(Of Integer))
            frm.BranDefault.PerformClick()
            Assert.Equal({0}, frm.BranchList.CheckedIndices.Cast(Of Integer))
        End Using
    End Sub

    <Fact>
    Public Sub CloseButtonAndExitMenus_CloseTheScreen()
        ' The close button and each of the two exit menu items must leave the screen disposed.
        For Each click As Action(Of POVendSmry) In {Sub(f As POVendSmry) f.cmdExt.PerformClick(), Sub(f As POVendSmry) f.ExitToolStripMenuItem2.PerformClick(), Sub(f As POVendSmry) f.ExitToolStripMenuItem.PerformClick()}
            Dim frm = Open()
            click(frm)
            Assert.True(frm.IsDisposed)
        Next
    End Sub

    <Fact>
    Public Sub Enter_MovesToTheNextField()
        Using frm = Open()
            For Each pair As Control() In {New Control() {frm.acctcdfm, frm.acctcdto}, New Control() {frm.datefm, frm.dateto}}
                pair(0).Focus()
                ' &H100 is WM_KEYDOWN; Return on the first box of each pair is consumed, and the
                ' focus moves to its partner.
                Dim msg = Message.Create(pair(0).Handle, &H100, New IntPtr(Keys.Return), IntPtr.Zero)
                Assert.True(pair(0).PreProcessMessage(msg))
                Assert.True(pair(1).Focused)
            Next
        End Using
    End Sub
End Class
