Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.IO

''' <summary>
''' Windows form that reports, per vendor account and for the checked branches, an opening balance,
''' purchases, payments and closing balance over a chosen date range, taken from the year-tagged
''' ledger tables. Load fills the branch checklist, restores the last used dates from text files and
''' reads permission flags from sAccess. The Show button checks the inputs, saves the dates back to
''' those files, builds one union query and binds the result to DataGridView1. Closing amounts and
''' the TOTAL row are worked out in the grid after binding, and printing and export read the grid,
''' not the query, so they only have data once Show has run. Enter moves focus between input
''' controls, and F2 or the help buttons open a vendor-code lookup.
''' </summary>
Public Class POVendSmry
    ''' <summary>
    ''' Count of input errors found during one Show run; cmdShowReport_Click resets it to zero and
    ''' stops before querying when it is above zero.
    ''' </summary>
    Dim misErrors As VariantType
    Dim mQuery As String
    Dim mErrMessage As String
    ''' <summary>
    ''' Permission flags set in Load from single characters of sAccess; of these, only AlowPrnt is
    ''' read afterwards, to show or hide the print button.
    ''' </summary>
    Dim AlowAdd As Boolean
    Dim AlowEdt As Boolean
    Dim AlowDel As Boolean
    Dim AlowPrnt As Boolean
    ''' <summary>
    ''' Result of the last Show query; the grid is bound to its DefaultView, so the Closing and
    ''' total values written into grid cells land in this table.
    ''' </summary>
    Dim dtTable As DataTable
    Dim AlowExport As Boolean
    Dim AlowEmail As Boolean


    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Dim strActiveControl As String
        ' WParam carries the virtual key code, so Enter is caught here even when keyData would
        ' also carry modifier keys.
        Select Case CInt(msg.WParam)
            Case Windows.Forms.Keys.Return
                ' Enter on a text box, combo box or date picker is turned into Tab, so focus moves
                ' to the next field; returning True stops the form from seeing Enter itself.
                strActiveControl = ActiveControl.GetType.Name.Trim.ToUpper
                If strActiveControl = "TextBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf strActiveControl = "ComboBox".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                ElseIf strActiveControl = "DateTimePicker".ToUpper Then
                    SendKeys.Send("{tab}")
                    Return True
                Else
                    Return MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    Private Sub POVendSmry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim sAssmVersion As String = ""
        ' The build version shown in the title comes from this assembly's DLL in sComponentPath;
        ' if that file is absent, the version part of the title stays empty.
        Dim sAssmName As String = Me.GetType.Assembly.GetName.Name
        sAssmName += ".dll"

        If System.IO.File.Exists(sComponentPath & "\" & sAssmName) Then
            Dim myFV As Object = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & sAssmName)
            sAssmVersion = myFV.FileVersion.ToString()
        End If

        Me.Text = sMenudesc + " @ " + sCompName + " (" + sUserId + ") Rel. " + sAssmVersion

        ' Each flag reads one character of sAccess, and "1" means allowed; for example "1101011"
        ' gives add, edit, print, export and email but not delete. Position 5 is skipped, and Mid
        ' past the end returns an empty string, so a short sAccess leaves the later flags False.
        AlowAdd = IIf(Mid(sAccess, 1, 1) = "1", True, False)
        AlowEdt = IIf(Mid(sAccess, 2, 1) = "1", True, False)
        AlowDel = IIf(Mid(sAccess, 3, 1) = "1", True, False)
        AlowPrnt = IIf(Mid(sAccess, 4, 1) = "1", True, False)
        AlowExport = IIf(Mid(sAccess, 6, 1) = "1", True, False)
        AlowEmail = IIf(Mid(sAccess, 7, 1) = "1", True, False)

        cmdPrnt.Visible = AlowPrnt
        ' Only visibility depends on the print right; the button is always enabled.
        cmdPrnt.Enabled = True

        ' A missing or unparsable date file is ignored, and mdatefm or mdateto then keeps its
        ' current value.
        On Error Resume Next
        If System.IO.File.Exists(sStartupPath & "\parameters\datefm.txt") Then mdatefm = CDate(System.IO.File.ReadAllText(sStartupPath & "\parameters\datefm.txt"))
        If System.IO.File.Exists(sStartupPath & "\parameters\dateto.txt") Then mdateto = CDate(System.IO.File.ReadAllText(sStartupPath & "\parameters\dateto.txt"))
        On Error GoTo 0

        ' The pickers start from the shared dates, so the last range used by Show reappears on the
        ' next opening.
        datefm.Value = mdatefm
        dateto.Value = mdateto

        Me.Tag = sMenudesc

        Dim xCnt As Integer
        BranchList.Enabled = True
        BranchList.Items.Clear()
        ' The list was just cleared, so xCnt is both the row index and the item index; only the
        ' row matching sBranCode starts checked.
        With dtbranches
            For xCnt = 0 To .Rows.Count - 1
                BranchList.Items.Add(.Rows(xCnt)("brancode") & " - " & .Rows(xCnt)("brandesc"))
                If .Rows(xCnt)("brancode") = sBranCode Then
                    BranchList.SetItemCheckState(xCnt, CheckState.Checked)
                End If
            Next
        End With
        ' With a single branch the checklist and its two buttons are hidden, and the default
        ' branch checked above is still used by Show.
        BranchList.Visible = snoofbranches > 1
        BranAll.Visible = snoofbranches > 1
        BranDefault.Visible = snoofbranches > 1
    End Sub

    Private Sub h_acctcdfm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_acctcdfm.Click
        ' The lookup result replaces the field text, and focus returns to the field.
        acctcdfm.Text = HelpShow("VENDCODE", Me.Name, acctcdfm.Text, "acctcode", sBranCode, "")
        acctcdfm.Focus()
    End Sub

    Private Sub h_acctcdto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles h_acctcdto.Click
        acctcdto.Text = HelpShow("VENDCODE", Me.Name, acctcdto.Text, "acctcode", sBranCode, "")
        acctcdto.Focus()
    End Sub

    Private Sub acctcdfm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles acctcdfm.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F2
                ' F2 opens the same vendor-code lookup as the help button.
                acctcdfm.Text = HelpShow("VENDCODE", Me.Name, acctcdfm.Text, "acctcode", sBranCode, "")
                acctcdfm.Focus()
        End Select
    End Sub

    Private Sub acctcdto_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles acctcdto.KeyDown
        Select Case e.KeyCode
            Case Windows.Forms.Keys.F2
                acctcdto.Text = HelpShow("VENDCODE", Me.Name, acctcdto.Text, "acctcode", sBranCode, "")
                acctcdto.Focus()
        End Select
    End Sub

   
    ''' <summary>
    ''' Checks the branch, date and code inputs, queries the vendor summary, and then fills in
    ''' Closing and the TOTAL row in the grid.
    ''' </summary>
    Private Sub cmdShowReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdShow.Click
        Dim maxrows As Integer
        Dim j As Integer

        Dim myopening As Double
        Dim mypurchases As Double
        Dim mypayments As Double
        Dim myclosing As Double

        Dim topening As Double
        Dim tpurchases As Double
        Dim tpayments As Double
        Dim tclosing As Double

        Dim item As Object

        ' Builds a comma list from the first character of each checked item, so checked items "1 -
        ' Main" and "2 - North" give "1,2"; the list is used unquoted in the query's IN clauses.
        sbranlist = ""
        For Each item In BranchList.CheckedItems
            If Len(Trim(sbranlist)) <> 0 Then sbranlist += ","
            sbranlist += Microsoft.VisualBasic.Left(UCase(item.ToString), 1)
        Next
        ' With no branch checked, the report stops before any query is run.
        If Len(Trim(sbranlist)) <= 0 Then
            MsgBox("Invalid Branch Selection!")
            Exit Sub
        End If

        mdatefm = datefm.Value
        mdateto = dateto.Value
        On Error Resume Next
        ' The dates are written to disk before the range-limit check below, so a rejected start
        ' date is still saved for the next Load.
        System.IO.File.WriteAllText(sStartupPath & "\parameters\datefm.txt", Format(mdatefm, sDtQuery))
        System.IO.File.WriteAllText(sStartupPath & "\parameters\dateto.txt", Format(mdateto, sDtQuery))
        On Error GoTo 0

        ' Counts the days from the start date to today, including both ends; for example, with a
        ' limit of 90 and a start date 100 days back, 101 > 90, so the start moves to 90 days
        ' back, the end to 30 days after it, and the user must press Show again.
        If sReportLimitDays <> 0 Then
            maxrows = DateDiff(DateInterval.Day, mdatefm, Now)
            maxrows += 1
            If maxrows > sReportLimitDays Then
                mdatefm = Now.AddDays(sReportLimitDays * -1)
                mdateto = mdatefm.AddDays(30)
                MsgBox("Please dont use date beyond { " + Format(mdatefm, sDTDefaultFMT) + " } ")
                datefm.Value = mdatefm
                dateto.Value = mdateto
                Exit Sub
            End If
        End If

        misErrors = 0

        ' If only one code is filled in, it is copied into the other, so "V100" to blank becomes
        ' "V100" to "V100"; after this step both codes are set or both are blank.
        If misErrors <= 0 And (Len(Trim(acctcdfm.Text)) > 0 Or Len(Trim(acctcdto.Text)) > 0) Then
            acctcdto.Text = IIf(Len(Trim(acctcdfm.Text)) > 0 And Len(Trim(acctcdto.Text)) <= 0, Trim(acctcdfm.Text), Trim(acctcdto.Text))
            acctcdfm.Text = IIf(Len(Trim(acctcdfm.Text)) <= 0 And Len(Trim(acctcdto.Text)) > 0, Trim(acctcdto.Text), Trim(acctcdfm.Text))
            ' This is a string comparison, so "V20" counts as greater than "V100".
            If misErrors <= 0 And (Trim(acctcdto.Text) < Trim(acctcdfm.Text)) Then
                misErrors += 1
                MsgBox("Code <To> must be greater or equal to Code <From>")
            End If
        End If

        If misErrors > 0 Then
            Exit Sub
        End If

        ' The outer query sums per account; Purchases comes from the derived cramount column and
        ' Payments from dramount. Closing is a zero placeholder with four decimals, filled in
        ' later in the grid. SeqNo 0 marks account rows.
        mQuery = "select 0 as SeqNo,AcctCode,AcctDesc,sum(opening) as Opening,"
        mQuery += "sum(cramount) as Purchases,sum(dramount) as Payments,"
        mQuery += "00000000000.0000 as Closing "
        mQuery += "from ("
        ' First part: signed gltran amounts dated before the start date make up the opening
        ' balance. Derived columns are brancode, acctcode, acctdesc, opening, dramount, cramount.
        mQuery += "select a.brancode,a.acctcode,b.acctdesc,a.amount*a.drcrsign as opening,"
        mQuery += "00000000000.0000 as dramount,00000000000.0000 as cramount "
        mQuery += "from (gltran" & sYearTag & " a "
        mQuery += "left join glaccts" & sYearTag & " b on b.brancode=a.brancode and b.acctcode=a.acctcode) "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) "
        mQuery += "and (a.vochdate<'" & Format(mdatefm, sDtQuery) & "') "

        ' Because of the defaulting above, either both codes are set and the code range is used,
        ' or neither is and all accounts of type VENDORS are taken; every part of the union
        ' repeats this choice.
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.acctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and b.accttype='VENDORS' "
        End If
        ' sbranlist is never empty here because of the earlier check, so the branch filter is
        ' always applied.
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        ' Link debits before the start date add to the opening balance.
        mQuery += "union all "
        mQuery += "select a.brancode,a.dracctcode,c.acctdesc,a.dramount,0,0 "
        mQuery += "from ((gltranlink" & sYearTag & " a "
        mQuery += "left join glmast" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery += "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.dracctcode) "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) "
        mQuery += "and (a.vochdate<'" & Format(mdatefm, sDtQuery) & "') "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.dracctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and c.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        mQuery += "union all "
        ' Link credits before the start date are negated, so they reduce the opening balance.
        mQuery += "select a.brancode,a.cracctcode,c.acctdesc,a.cramount*-1,0,0 "
        mQuery += "from ((gltranlink" & sYearTag & " a "
        mQuery += "left join glmast" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery += "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.cracctcode) "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) "
        mQuery += "and (a.vochdate<'" & Format(mdatefm, sDtQuery) & "') "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.cracctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and c.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        ' gltran rows with drcrsign of 1 or more inside the range go to dramount, which is
        ' reported as Payments.
        mQuery += "union all "
        mQuery += "select a.brancode,a.acctcode,b.acctdesc,0,a.amount,0 "
        mQuery += "from gltran" & sYearTag & " a "
        mQuery += "left join glaccts" & sYearTag & " b on b.brancode=a.brancode and b.acctcode=a.acctcode "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) and a.drcrsign>=1 "
        mQuery += "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.acctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and b.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        ' In-range link debits go to dramount, which is reported as Payments; rows with zero or
        ' null amounts are skipped.
        mQuery += "union all "
        mQuery += "select a.brancode,a.dracctcode,c.acctdesc,0,a.dramount,0 "
        mQuery += "from ((gltranlink" & sYearTag & " a "
        mQuery += "left join glmast" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery += "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.dracctcode) "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) and (a.dramount is not null and a.dramount<>0) "
        mQuery += "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.dracctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and c.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        ' gltran rows with drcrsign below 1 inside the range go to cramount, which is reported as
        ' Purchases.
        mQuery += "union all "
        mQuery += "select a.brancode,a.acctcode,b.acctdesc,0,0,a.amount "
        mQuery += "from gltran" & sYearTag & " a "
        mQuery += "left join glaccts" & sYearTag & " b on b.brancode=a.brancode and b.acctcode=a.acctcode "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) and a.drcrsign<1 "
        mQuery += "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.acctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and b.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        ' In-range link credits go to cramount, which is reported as Purchases.
        mQuery += "union all "
        mQuery += "select a.brancode,a.cracctcode,c.acctdesc,0,0,a.cramount "
        mQuery += "from ((gltranlink" & sYearTag & " a "
        mQuery += "left join glmast" & sYearTag & " b on b.brancode=a.brancode and b.vochtype=a.vochtype and b.vochno=a.vochno) "
        mQuery += "left join glaccts" & sYearTag & " c on c.brancode=a.brancode and c.acctcode=a.cracctcode) "
        mQuery += "where (a.iscancel is null or a.iscancel<=0) and (a.cramount is not null and a.cramount<>0) "
        mQuery += "and a.vochdate between '" & Format(mdatefm, sDtQuery) & "' and '" & Format(mdateto, sDtQuery) & "' "
        If Not (Len(Trim(acctcdfm.Text)) = 0) And Not (Len(Trim(acctcdto.Text)) = 0) Then
            mQuery += "and a.cracctcode between '" & Replace(acctcdfm.Text, "'", "''") & "' and '" & Replace(acctcdto.Text, "'", "''") & "' "
        Else
            mQuery += "and c.accttype='VENDORS' "
        End If
        If Len(Trim(sbranlist)) > 0 Then
            mQuery += "and a.brancode in(" & sbranlist & ") "
        End If

        mQuery += ") dt "
        ' When srestrictedaccts is 1 or more, derived rows are dropped if aduseraccts has an entry
        ' for the same branch and account with alowview of at least 1.
        If Not (srestrictedaccts < 1) Then
            mQuery += "where not exists(select 1 from aduseraccts x where x.brancode=dt.brancode "
            mQuery += "and x.acctcode=dt.acctcode "
            mQuery += "and isnull(x.alowview,0)>=1) "
        End If
        ' Grouping includes brancode, so an account appears once per branch; accounts whose
        ' opening, debit and credit sums are all zero are left out.
        mQuery += "group by brancode,acctcode,acctdesc "
        mQuery += "having sum(opening)<>0 or sum(dramount)<>0 or sum(cramount)<>0 "
        ' Adds one TOTAL row with SeqNo 9999; ordering by SeqNo first puts it after every account
        ' row, whose SeqNo is 0.
        mQuery += "union all "
        mQuery += "select 9999,'','TOTAL:',0,0,0,0 "
        mQuery += "order by 1,2,3 "

        dtTable = getdataseq(dsnCompType, dsnCompStr, mQuery)

        With DataGridView1
            .DataSource = dtTable.DefaultView

            .ReadOnly = True
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AllowUserToResizeColumns = True
            .ColumnHeadersVisible = True
            .DefaultCellStyle.WrapMode = DataGridViewTriState.True
            .SelectionMode = DataGridViewSelectionMode.CellSelect
            .MultiSelect = True
        End With

        ' SeqNo only marks the total row, so it is hidden, and ConvertToHtmlFile skips it because
        ' it exports only visible columns.
        Me.DataGridView1.Columns("SeqNo").Visible = False

        ' The grid expects a rowid column in the returned table, shown as the serial number.
        Me.DataGridView1.Columns("rowid").Width = 75
        Me.DataGridView1.Columns("rowid").HeaderText = "S.No."
        Me.DataGridView1.Columns("AcctCode").Width = 100
        Me.DataGridView1.Columns("AcctCode").HeaderText = "VENDOR-CODE"
        Me.DataGridView1.Columns("AcctDesc").Width = 300
        Me.DataGridView1.Columns("AcctDesc").HeaderText = "VENDOR-NAME"
        Me.DataGridView1.Columns("Opening").Width = 100
        Me.DataGridView1.Columns("Opening").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns("Opening").HeaderText = "OPENING"
        Me.DataGridView1.Columns("Purchases").Width = 100
        Me.DataGridView1.Columns("Purchases").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns("Purchases").HeaderText = "PURCHASES"
        Me.DataGridView1.Columns("Payments").Width = 100
        Me.DataGridView1.Columns("Payments").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns("Payments").HeaderText = "PAYMENTS"
        Me.DataGridView1.Columns("Closing").Width = 100
        Me.DataGridView1.Columns("Closing").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
        Me.DataGridView1.Columns("Closing").HeaderText = "CLOSING"

        topening = 0
        tpurchases = 0
        tpayments = 0
        tclosing = 0
        myopening = 0
        mypurchases = 0
        mypayments = 0
        myclosing = 0

        ' The loop also passes over the TOTAL row, whose amounts are still zero at this point, so
        ' the running totals do not change.
        If DataGridView1.Rows.Count > 0 Then
            For j = 0 To DataGridView1.Rows.Count - 1
                myopening = Val(DataGridView1.Rows(j).Cells("opening").Value)
                mypurchases = Val(DataGridView1.Rows(j).Cells("purchases").Value)
                mypayments = Val(DataGridView1.Rows(j).Cells("PAYMENTS").Value)

                ' Closing equals opening minus purchases plus payments; for example 500 - 200 +
                ' 150 = 450.
                myclosing = myopening - mypurchases + mypayments
                DataGridView1.Rows(j).Cells("Closing").Value = myclosing

                topening += myopening
                tpurchases += mypurchases
                tpayments += mypayments
                tclosing += myclosing
            Next
        End If

        ' The TOTAL row, found by its SeqNo of 9999, gets the summed columns and a grey
        ' background; the loop stops at the first match.
        If DataGridView1.Rows.Count > 0 Then
            For j = 0 To DataGridView1.Rows.Count - 1
                If Val(DataGridView1.Rows(j).Cells("seqno").Value) = 9999 Then
                    DataGridView1.Rows(j).Cells("opening").Value = topening
                    DataGridView1.Rows(j).Cells("purchases").Value = tpurchases
                    DataGridView1.Rows(j).Cells("PAYMENTS").Value = tpayments
                    DataGridView1.Rows(j).Cells("Closing").Value = tclosing
                    DataGridView1.Rows(j).DefaultCellStyle.BackColor = Color.LightGray
                    Exit For
                End If
            Next
        End If

        DataGridView1.Update()
        DataGridView1.Refresh()


    End Sub

    Private Sub cmdPrvw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(1)
    End Sub

    Private Sub cmdPrnt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrnt.Click
        ' Print uses output mode 2, which goes through the same HTML preview as mode 1.
        RefrPrnt(2)
    End Sub

    Private Sub cmdXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If

        Dim SaveFileDialog As New SaveFileDialog()
        SaveFileDialog.Filter = "Excel Documents (*.xls)|*.xls"
        SaveFileDialog.FileName = Trim(Me.Name) & ".xls"
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ExportToCsV(DataGridView1, SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub cmdPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(4)
    End Sub

    Private Sub cmdeMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RefrPrnt(5)
    End Sub


    Private Sub RefrPrnt(ByVal destout As Integer)
        ' Output needs grid rows from a prior Show; only modes 1 and 2 produce output, and other
        ' modes return after the row check.
        misErrors = 0
        If misErrors > 0 Then Exit Sub
        If DataGridView1.Rows.Count <= 0 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("Data not exist for selected criteria")
            Exit Sub
        End If

        If destout = 1 Or destout = 2 Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Dim htmlstringmain As String = ConvertToHtmlFile()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            ' The HTML is shown in a modal ShowHTMLRpt, which is disposed after it closes.
            With New ShowHTMLRpt
                .WebBrowser1.DocumentText = htmlstringmain
                .ShowDialog()
                .Dispose()
            End With
        End If
    End Sub

    Private Sub POVendSmry_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Export needs rows from a prior Show; the default file name comes from the form name, for
        ' example "POVendSmry.xls", and the grid and the chosen path go to ExportToCsV.
        If DataGridView1.Rows.Count <= 0 Then
            MsgBox("No Data Exist to Export!")
            Exit Sub
        End If

        Dim SaveFileDialog As New SaveFileDialog()
        SaveFileDialog.Filter = "Excel Documents (*.xls)|*.xls"
        SaveFileDialog.FileName = Trim(Me.Name) & ".xls"
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ExportToCsV(DataGridView1, SaveFileDialog.FileName)
        End If
    End Sub

    Private Sub ExitToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem2.Click
        Me.Close()
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Checks every branch, so the next Show covers all branches.
    ''' </summary>
    Private Sub BranAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranAll.Click
        Dim i As Integer
        BranchList.ClearSelected()
        For i = 0 To BranchList.Items.Count - 1
            BranchList.SetItemCheckState(i, CheckState.Checked)
        Next
    End Sub

    ''' <summary>
    ''' Checks only the items whose leading character, read with Val, equals sBranCode, and unchecks
    ''' the rest; for example, with sBranCode 2, "2 - North" stays checked and "1 - Main" is
    ''' unchecked.
    ''' </summary>
    Private Sub BranDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BranDefault.Click
        Dim i As Integer
        BranchList.ClearSelected()
        For i = 0 To BranchList.Items.Count - 1
            BranchList.SelectedItem = i
            If Val(Microsoft.VisualBasic.Left(UCase(BranchList.Items(i).ToString), 1)) = sBranCode Then
                BranchList.SetItemCheckState(i, CheckState.Checked)
            Else
                BranchList.SetItemCheckState(i, CheckState.Unchecked)
            End If
        Next
    End Sub


    ''' <summary>
    ''' Builds an HTML page from the grid as it is now displayed: company name, report title, the
    ''' period from the pickers, and then one table row per grid row, including the TOTAL row.
    ''' </summary>
    Private Function ConvertToHtmlFile() As String
        Dim i, d As Integer
        Dim sbdyHeader As New StringBuilder()

        sbdyHeader.Append("<html xmlns='http://www.w3.org/1999/xhtml'>")
        sbdyHeader.Append("<head>")
        sbdyHeader.Append("<title>")
        sbdyHeader.Append("</title>")
        sbdyHeader.Append("<style>")
        sbdyHeader.Append("p.ex1 {")
        sbdyHeader.Append("padding-bottom: 25px;")
        sbdyHeader.Append("}")
        sbdyHeader.Append("</style>")
        sbdyHeader.Append("</head>")
        sbdyHeader.Append("<body>")
        sbdyHeader.Append("<br />")
        ' Text from the company name, headers and cells is HTML-encoded so characters such as "&"
        ' or "<" display as text.
        sbdyHeader.Append("<center><h1>" & System.Net.WebUtility.HtmlEncode(scompnameprint) & "</center></h1>")
        sbdyHeader.Append("<center><h3>Vendor Summary</center></h3>")

        ' The period comes from the pickers, which the range-limit check in Show also updates.
        sbdyHeader.Append("<center><h3>For the period : " + Format(datefm.Value, sDTDefaultFMT) + " - " + Format(dateto.Value, sDTDefaultFMT) + "</center></h3>")
        sbdyHeader.Append("<br />")

        sbdyHeader.Append("<p class='ex1'>")
        sbdyHeader.Append("<table width='100%' align='center' border='1px' cellpadding='5' cellspacing='0' ")
        sbdyHeader.Append("style='border: solid 1px blue; font-size: x-small;'>")
        sbdyHeader.Append("<tr align='center' valign='top'>")

        ' Only visible columns are output, so the header cells line up with the data cells written
        ' below.
        For i = 0 To DataGridView1.Columns.Count - 1
            If DataGridView1.Columns(i).Visible = True Then
                sbdyHeader.Append("<td align='center' valign='top' style='border: solid 1px blue;'>")
                sbdyHeader.Append(System.Net.WebUtility.HtmlEncode(DataGridView1.Columns(i).HeaderText))
                sbdyHeader.Append("</td>")
            End If
        Next
        sbdyHeader.Append("</tr>")
        For d = 0 To DataGridView1.Rows.Count - 1
            sbdyHeader.Append("<tr align='left' valign='top'>")
            For i = 0 To DataGridView1.Columns.Count - 1
                If DataGridView1.Columns(i).Visible = True Then
                    ' Columns set to MiddleRight, the four amount columns, are right-aligned in
                    ' the HTML, and all others are left-aligned.
                    If DataGridView1.Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight Then
                        sbdyHeader.Append("<td align='right' valign='top' style='border: solid 1px blue;'>")
                        ' Null or blank cells become a non-breaking space, so the cell still draws
                        ' its border.
                        If IsDBNull(DataGridView1.Rows(d).Cells(i).Value) Then
                            sbdyHeader.Append("&nbsp")
                        Else
                            If Len(Trim(DataGridView1.Rows(d).Cells(i).Value)) <= 0 Then
                                sbdyHeader.Append("&nbsp")
                            Else
                                sbdyHeader.Append(System.Net.WebUtility.HtmlEncode(Convert.ToString(DataGridView1.Rows(d).Cells(i).Value)))
                            End If
                        End If
                        sbdyHeader.Append("</td>")
                    Else
                        sbdyHeader.Append("<td align='left' valign='top' style='border: solid 1px blue;'>")
                        If IsDBNull(DataGridView1.Rows(d).Cells(i).Value) Then
                            sbdyHeader.Append("&nbsp")
                        Else
                            If Len(Trim(DataGridView1.Rows(d).Cells(i).Value)) <= 0 Then
                                sbdyHeader.Append("&nbsp")
                            Else
                                sbdyHeader.Append(System.Net.WebUtility.HtmlEncode(Convert.ToString(DataGridView1.Rows(d).Cells(i).Value)))
                            End If
                        End If
                        sbdyHeader.Append("</td>")
                    End If
                End If
            Next
            sbdyHeader.Append("</tr>")
        Next
        sbdyHeader.Append("</table>")
        sbdyHeader.Append("</p>")
        sbdyHeader.Append("</body>")
        sbdyHeader.Append("</html>")
        ConvertToHtmlFile = sbdyHeader.ToString()
    End Function


End Class
