Imports MySql.Data.MySqlClient
Imports System.IO

' The session values that the menu sets after login, and the members that its screens share.
Public Module modGlobal
    Public sComponentPath As String
    Public sStartupPath As String
    Public sMenudesc As String
    Public sCompName As String
    Public scompnameprint As String
    Public sUserId As String
    Public sAccess As String
    Public dsnCompType As String
    Public dsnCompStr As String
    Public sYearTag As String = ""
    Public sBranCode As String
    Public dtbranches As DataTable
    Public snoofbranches As Integer
    Public sReportLimitDays As Integer
    Public srestrictedaccts As Integer
    Public sDtQuery As String = "yyyy-MM-dd"
    Public sDTDefaultFMT As String = "dd/MMM/yyyy"
    Public mdatefm As Date = Today
    Public mdateto As Date = Today
    Public sbranlist As String

    ' Runs the query on the company database; values in args stand for @p0, @p1, ...
    ' A column "rowid" comes first, numbering the rows from 1.
    Public Function getdataseq(ByVal sDsnType As String, ByVal sDsnStr As String, ByVal sQuery As String, ByVal ParamArray args() As Object) As DataTable
        Dim dtData As New DataTable
        Using cn As New MySqlConnection(sDsnStr), cmd As New MySqlCommand(sQuery, cn)
            For i As Integer = 0 To args.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, args(i))
            Next
            Call New MySqlDataAdapter(cmd).Fill(dtData)
        End Using
        dtData.Columns.Add("rowid", GetType(Integer)).SetOrdinal(0)
        For i As Integer = 0 To dtData.Rows.Count - 1
            dtData.Rows(i)("rowid") = i + 1
        Next
        Return dtData
    End Function

    ' The lookup behind the ">" buttons and F2: lists the branch's vendors and returns the chosen
    ' row's fieldName column, or currentValue when it is closed without a choice.
    Public Function HelpShow(ByVal helpCode As String, ByVal formName As String, ByVal currentValue As String, ByVal fieldName As String, ByVal branCode As String, ByVal filter As String) As String
        Using frm As New frmHelp
            frm.DataGridView1.DataSource = getdataseq(dsnCompType, dsnCompStr, "select acctcode,acctdesc from glaccts" & sYearTag & " where accttype='VENDORS' and brancode=@p0 order by acctcode", branCode)
            If frm.ShowDialog() = DialogResult.OK Then
                Return CType(frm.DataGridView1.CurrentRow.DataBoundItem, DataRowView)(fieldName)
            End If
        End Using
        Return currentValue
    End Function

    ' Writes the grid's visible columns, the headers first, as comma-separated text.
    Public Sub ExportToCsV(ByVal grid As DataGridView, ByVal fileName As String)
        Using sw As New StreamWriter(fileName)
            For r As Integer = -1 To grid.Rows.Count - 1
                Dim fields As New List(Of String)
                For Each col As DataGridViewColumn In grid.Columns
                    If col.Visible Then
                        Dim sVal As String = If(r < 0, col.HeaderText, Convert.ToString(grid.Rows(r).Cells(col.Index).Value))
                        fields.Add("""" & Replace(sVal, """", """""") & """")
                    End If
                Next
                sw.WriteLine(String.Join(",", fields))
            Next
        End Using
    End Sub
End Module
