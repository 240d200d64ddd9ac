' The rules, branches and error paths that the jobs rest on.
Public Class RuleTests

    <Fact>
    Public Sub VendorRange_FillsTheMissingEndAndRefusesAReversedRange()
        Using frm = Open()
            ' With only From filled, Show copies it into To, so the report covers V002 alone and
            ' its total repeats that row.
            frm.acctcdfm.Text = "V002"
            frm.cmdShow.PerformClick()
            Assert.Equal("V002", frm.acctcdto.Text)
            Assert.Equal({"V002|Beta Traders|20|70|8|-42", "|TOTAL:|20|70|8|-42"}, Rows(frm))
            frm.acctcdfm.Text = ""
            frm.acctcdto.Text = "V001"
            frm.cmdShow.PerformClick()
            ' Likewise, an empty From takes To's value.
            Assert.Equal("V001", frm.acctcdfm.Text)
            Dim shown = frm.DataGridView1.DataSource
            frm.acctcdfm.Text = "V002"
            ' With From V002 above To V001, the report is refused with a message and the grid
            ' keeps its earlier data.
            Assert.Equal({"Code <To> must be greater or equal to Code <From>"}, Dialogs(Sub() frm.cmdShow.PerformClick()))
            Assert.Same(shown, frm.DataGridView1.DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub NoBranchChecked_IsRefused()
        Using frm = Open()
            frm.BranchList.SetItemChecked(0, False)
            ' Unchecking the only checked branch refuses the report before any data is bound.
            Assert.Equal({"Invalid Branch Selection!"}, Dialogs(Sub() frm.cmdShow.PerformClick()))
            Assert.Null(frm.DataGridView1.DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub ReportLimitDays_MovesAFromDateTooFarBackAndRunsNoQuery()
        Using frm = Open()
            ' With a 10-day limit and From 30 days back, From moves to 10 days back and To to 20
            ' days ahead; a warning shows and nothing is bound.
            sReportLimitDays = 10
            frm.datefm.Value = Today.AddDays(-30)
            Dim texts = Dialogs(Sub() frm.cmdShow.PerformClick())
            Assert.StartsWith("Please dont use date beyond { ", texts.Single())
            Assert.Equal(Today.AddDays(-10), frm.datefm.Value.Date)
            Assert.Equal(Today.AddDays(20), frm.dateto.Value.Date)
            Assert.Null(frm.DataGridView1.DataSource)
            ' within the limit the report runs
            frm.datefm.Value = Today.AddDays(-5)
            ' Five days back is inside the limit, so no message opens.
            Assert.Empty(Dialogs(Sub() frm.cmdShow.PerformClick()))
            Assert.NotNull(frm.DataGridView1.DataSource)
        End Using
    End Sub

    <Fact>
    Public Sub VendorRange_CountsAnyAccountInItInTheCheckedBranches()
        Using frm = Open()
            frm.BranAll.PerformClick()
            ' The range is by code alone, so Cash (C001) joins in, closing at -20 - 8 + 114 = 86.
            ' V001 appears once for each branch, and branch 2's -5 comes from its one purchase of
            ' 5. Rows are compared sorted.
            frm.acctcdfm.Text = "C001"
            frm.acctcdto.Text = "V999"
            frm.cmdShow.PerformClick()
            Assert.Equal({"C001|Cash|-20|8|114|86", "V001|Alpha Supplies|-100|65|30|-135", "V001|Alpha Supplies|0|5|0|-5", "V002|Beta Traders|20|70|8|-42", "|TOTAL:|-100|148|152|-96"}.OrderBy(Function(r) r), Rows(frm).OrderBy(Function(r) r))
        End Using
    End Sub

    <Fact>
    Public Sub EmptyGrid_PrintAndExportOnlySayThereIsNoData()
        Using frm = Open()
            ' Neither job has data before Show has run, so each only shows its message.
            Assert.Equal({"Data not exist for selected criteria"}, Dialogs(Sub() frm.cmdPrnt.PerformClick()))
            Assert.Equal({"No Data Exist to Export!"}, Dialogs(Sub() frm.ExportToExcelToolStripMenuItem.PerformClick()))
        End Using
    End Sub
End Class
