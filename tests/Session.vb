Imports MySql.Data.MySqlClient
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Sets the session values as the example does, loads sql/schema.sql and the tests' rows, opens the
' screen, and answers the modal dialogs that a click opens.
Public Module Session
    Public Const DSN As String = "server=localhost;database=povendsmry_test;user id=povend;password=povend"
    Public ReadOnly StartupPath As String = Path.Combine(Path.GetTempPath(), "povendsmry-tests")
    Public ReadOnly ParamDir As String = Path.Combine(StartupPath, "parameters")

    Public Sub Exec(ByVal sql As String, ByVal ParamArray args() As Object)
        Using cn As New MySqlConnection(DSN), cmd As New MySqlCommand(sql, cn)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            cn.Open()
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ' A row into table, its values in the table's column order.
    Public Sub Row(ByVal table As String, ByVal ParamArray values() As Object)
        Exec("insert into " & table & " values (" & String.Join(",", values.Select(Function(v, i) "@p" & i)) & ")", values)
    End Sub

    ' Fresh tables with two branches, vendors, a cash account and their entries.
    Public Sub LoadData()
        Exec("drop table if exists branches,glaccts,glmast,gltran,gltranlink,aduseraccts")
        Exec(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")))
        Row("branches", 1, "Head Office")
        Row("branches", 2, "Branch Two")
        Row("glaccts", 1, "V001", "Alpha Supplies", "VENDORS")
        Row("glaccts", 1, "V002", "Beta Traders", "VENDORS")
        Row("glaccts", 1, "V003", "Gamma Idle", "VENDORS")
        Row("glaccts", 1, "C001", "Cash", "CASH")
        Row("glaccts", 2, "V001", "Alpha Supplies", "VENDORS")
        Row("glaccts", 2, "V009", "Omega Two", "VENDORS")
        Row("gltran", 1, "V001", "2026-11-01", 100, -1, 0)
        Row("gltran", 1, "V001", "2026-12-05", 50, -1, Nothing)
        Row("gltran", 1, "V001", "2026-12-06", 30, 1, 0)
        Row("gltran", 1, "V001", "2026-12-07", 999, -1, 1)
        Row("gltran", 1, "V001", "2027-01-05", 11, -1, 0)
        Row("gltran", 1, "V002", "2026-12-07", 70, -1, 0)
        Row("gltran", 1, "C001", "2026-12-07", 99, 1, 0)
        Row("gltran", 2, "V001", "2026-12-07", 5, -1, 0)
        Row("gltranlink", 1, "JV", 1, "2026-11-15", "V002", 20, "C001", 20, 0)
        Row("gltranlink", 1, "JV", 2, "2026-12-10", "C001", 15, "V001", 15, 0)
        Row("gltranlink", 1, "JV", 3, "2026-12-11", "V002", 8, "C001", 8, Nothing)
        Row("gltranlink", 1, "JV", 4, "2026-12-12", "V002", 500, "C001", 500, 2)
    End Sub

    ' The session as the menu sets it after login; the screen shown with it.
    Public Function Open() As POVendSmry
        LoadData()
        dsnCompType = "MYSQL"
        dsnCompStr = DSN
        sCompName = "Test Co"
        scompnameprint = "Test Co"
        sUserId = "TESTER"
        sAccess = "1111111"
        sBranCode = "1"
        sYearTag = ""
        sReportLimitDays = 0
        srestrictedaccts = 0
        sMenudesc = "Vendor Summary"
        dtbranches = getdataseq(dsnCompType, dsnCompStr, "select brancode,brandesc from branches order by brancode")
        snoofbranches = dtbranches.Rows.Count
        sComponentPath = Path.GetDirectoryName(GetType(POVendSmry).Assembly.Location)
        sStartupPath = StartupPath
        Directory.CreateDirectory(ParamDir)
        File.WriteAllText(Path.Combine(ParamDir, "datefm.txt"), "2026-12-01")
        File.WriteAllText(Path.Combine(ParamDir, "dateto.txt"), "2026-12-31")
        Dim frm As New POVendSmry
        frm.Show()
        Application.DoEvents()
        Return frm
    End Function

    ' Runs action; each form that it opens is handed to answer, which closes it. Returns the
    ' message boxes' texts and the other forms' titles, in the order that they opened.
    Public Function Dialogs(ByVal action As Action, Optional ByVal answer As Action(Of Form) = Nothing) As List(Of String)
        Dim seen As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim texts As New List(Of String)
        Dim failure As Exception = Nothing
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If seen.Contains(f) OrElse Not f.Visible Then Continue For
                                     seen.Add(f)
                                     texts.Add(MessageText(f))
                                     Try
                                         If answer IsNot Nothing Then answer(f)
                                     Catch ex As Exception
                                         failure = ex
                                     End Try
                                     If f.Visible AndAlso f.DialogResult = DialogResult.None Then f.Close()
                                 Next
                             End Sub
        tmr.Start()
        Try
            action()
        Finally
            tmr.Dispose()
        End Try
        If failure IsNot Nothing Then Throw failure
        Return texts
    End Function

    ' A message box's text (Mono keeps it in a field of its own form), else the form's title.
    Private Function MessageText(ByVal f As Form) As String
        Dim fld As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(fld Is Nothing, f.Text, CStr(fld.GetValue(f)))
    End Function

    ' The grid's rows as "code|name|opening|purchases|payments|closing".
    Public Function Rows(ByVal frm As POVendSmry) As List(Of String)
        Return frm.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(r) String.Join("|", {"AcctCode", "AcctDesc", "Opening", "Purchases", "Payments", "Closing"}.Select(Function(c) If(c.StartsWith("Acct"), CStr(r.Cells(c).Value), CStr(Val(r.Cells(c).Value)))))).ToList()
    End Function
End Module
