Imports BelmeNia

''' <summary>
''' The typed dataset as the program reads it: rows put in data.mdb come back through the
''' TableAdapters' queries into the typed tables the program's own classes read.
''' </summary>
Public Class DatasetTests

    <Fact>
    Public Sub AccountInfoReadsTheAccountItsAgingAndItsPrepayContract()
        Db.Reset()
        ' Points the typed dataset at the same data.mdb the helpers write to, so the TableAdapters
        ' read these rows.
        BelmeNia.My.MySettings.Default.dataConnectionString = Db.Local
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_company, am_address1, am_city, am_state, am_zip, am_phone, am_creditlimit, am_cycle, am_poreq) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)",
                   1001, "ANDERSON FARMS", "12 ELM RD", "AMES", "IA", 50010, "5155550101", 5000.0, 2, "N")
        Db.Execute(Db.Local, "INSERT INTO account_master (am_account, am_company) VALUES (?, ?)", 1002, "BERG DAIRY")
        ' Each array is passed whole as Execute's ParamArray: account, location, balance, 30-day
        ' amount, 60-day amount.
        For Each d In {New Object() {1001, 1, 1000.0, 600.0, 300.0}, New Object() {1001, 2, 200.0, 200.0, 0.0}, New Object() {1002, 1, 75.0, 75.0, 0.0}}
            Db.Execute(Db.Local, "INSERT INTO account_detail (ad_account, ad_loc, ad_termcode, ad_balance, ad_bal30, ad_bal60, ad_bal90, ad_over90, ad_budget, ad_prepaid) VALUES (?, ?, 'NET 30', ?, ?, ?, 0, 0, 0, 0)", d)
        Next
        Db.Execute(Db.Local, "INSERT INTO item_master (im_item, im_desc) VALUES ('LP', 'PROPANE')")
        ' Contract 77 belongs to account 1001 and names item LP, whose description is expected in
        ' ContractInfo.
        Db.Execute(Db.Local, "INSERT INTO contract_master (cm_contract, cm_account, cm_type, cm_item, cm_upr, cm_balance, cm_amtbalance, cm_tankseq, cm_active, cm_expires) VALUES (77, 1001, 'PP', 'LP', 1.899, 500, 949.5, 0, #2026-01-01#, #2026-12-31#)")
        UI.AnswerMessages()

        ' The constructor does all the reading; the properties below are checked without further
        ' calls.
        Dim account As New AccountInfo(1001)

        ' No message box was raised while loading.
        Assert.Empty(UI.Messages)
        Assert.Equal("ANDERSON FARMS|AMES|50010", account.CompanyName & "|" & account.City & "|" & account.Zip)
        Assert.StartsWith("ANDERSON FARMS" & vbCrLf & "12 ELM RD" & vbCrLf & "AMES IA 50010" & vbCrLf & "Tel: ", account.TextAddress)
        Assert.EndsWith("PO Required: N" & vbCrLf, account.TextAddress)
        ' The two locations of 1001 add up; 1002's row stays out.
        Assert.Equal(1200.0, account.AccountBalance)
        ' Account 1001's 30-day amounts: 600 + 200 = 800.
        Assert.Equal(800.0, account.Age30)
        ' The credit limit less the balance: 5000 − 1200 = 3800.
        Assert.Equal(3800.0, account.CreditBalance)
        Assert.Contains("Contract#:77" & vbCrLf & "PROPANE", account.ContractInfo)
        Assert.Contains("Period: 01/01/2026 - 12/31/2026", account.ContractInfo)
    End Sub

End Class
