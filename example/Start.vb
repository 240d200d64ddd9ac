' Stand-in for the accounting program's menu, which is not in this repository: it sets the
' session values that the menu sets after login, from App.config, and opens the Vendor Summary.
Module Start
    Sub Main()
        Dim cfg = ConfigurationManager.AppSettings
        dsnCompType = "MYSQL"
        dsnCompStr = cfg("dsnCompStr")
        sCompName = cfg("sCompName")
        scompnameprint = cfg("sCompName")
        sUserId = cfg("sUserId")
        sAccess = cfg("sAccess")
        sBranCode = cfg("sBranCode")
        sYearTag = cfg("sYearTag")
        sReportLimitDays = Val(cfg("sReportLimitDays"))
        sMenudesc = "Vendor Summary"
        dtbranches = getdataseq(dsnCompType, dsnCompStr, "select brancode,brandesc from branches order by brancode")
        snoofbranches = dtbranches.Rows.Count
        sComponentPath = Path.GetDirectoryName(GetType(POVendSmry).Assembly.Location)
        sStartupPath = Application.StartupPath
        Directory.CreateDirectory(Path.Combine(sStartupPath, "parameters"))
        Application.Run(New POVendSmry)
    End Sub
End Module
