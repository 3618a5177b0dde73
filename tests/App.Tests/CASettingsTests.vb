''' <summary>
''' Three test classes check the casualty settings. The page tests drive the served page through
''' PageSession, posting its form as a browser would and reading the rendered fields, while
''' CASettingsBLLTests calls CASettingsBLL directly in the test process. All belong to the Site
''' collection, so they share one SiteFixture and run one after another, and each constructor resets
''' the database and log before its test. Results are checked both in the page's HTML and through
''' site.Sql, which prints columns joined by | and rows on separate lines.
''' </summary>
<Collection("Site")>
Public Class CASettingsPageTests

    Private ReadOnly site As SiteFixture

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        site.Reset()
    End Sub

    <Fact>
    Public Sub OpensTheCounterSettingsForSysadminAndHidesGeneralFromOthers()
        ' Signs in as SYSADMIN on counter CA01 and loads the page.
        Dim page As New PageSession(site, "SYSADMIN")
        ' Each txt box shows a name and the hdn field beside it holds that name's code, e.g. txtNS
        ' Casualty Ward with hdnNscode NS01.
        Assert.Equal({"Casualty Ward", "NS01", "Admission Desk", "OU03", "30", "Casualty Pharmacy", "PH02", "OU11", "Casualty Counter 1",
                      "PC01", "Casualty Store", "OU01", "Main Pharmacy", "OU10", "Casualty Billing", "OU02", "Casualty Cash Counter", "BC01"},
                     {"txtNS", "hdnNscode", "txtAO", "hdnAoucode", "txtpgm", "txtPharm", "hdnphcode", "hdnphoucode", "txtPhCn",
                      "hdnPhcncode", "txtOU", "hdnOuCode", "txtMedicineRqstoPharmacy", "hdnMedReqToOuCode", "txtBO", "hdnBOCode", "txtBC", "hdnBCCode"}.Select(AddressOf page.Value))
        Assert.Equal({True, False, True, False}, {"chkAutoVerification", "chkSowProRate", "chkmultiplepharm", "ChkhideColumn"}.Select(AddressOf page.Checked))
        ' Pulls the text of each element of class Pharmacy, which is the pharmacy list in name
        ' order.
        Assert.Equal({"Casualty Pharmacy", "Main Pharmacy", "Outpatient Pharmacy"}, Regex.Matches(page.Html, "class=""Pharmacy"">([^<]*)<").Cast(Of Match).Select(Function(m) m.Groups(1).Value))
        Assert.Contains("id=""tab1""", page.Html)
        Assert.DoesNotContain(".hide();", page.Html)

        Dim other As New PageSession(site, "NURSE")
        Assert.DoesNotContain("id=""tab1""", other.Html)
        ' For another user the page leaves out tab1 and emits a script that hides four tabs and
        ' opens the doctor tab.
        Assert.Contains("$('#tabGeneral,#tabDocMarking,#tabVitals,#tabDefaultPharmacy').hide();$('#tabDoctor a').click();", other.Html)
        other.Get("/Casualty/CASettings.aspx?DoCode=A1")
        ' The DoCode query value appears twice in the title script.
        Assert.Contains("document.title = document.title + ' A1 - A1';", other.Html)
    End Sub

    <Fact>
    Public Sub SavesGeneralSettingsAndRefusesAnEmptyNursingStation()
        Dim page As New PageSession(site, "SYSADMIN")
        ' Sets the nursing station to ICU (NS02) and the grace minutes to 45, ticks chkSowProRate,
        ' and unticks chkAutoVerification by passing Nothing.
        page.PostBack("btSave", "txtNS", "ICU", "hdnNscode", "NS02", "txtpgm", "45", "chkSowProRate", "on", "chkAutoVerification", Nothing)
        Assert.Contains("ShowSuccess('Data updated successfully');", page.Html)
        page.Get("/Casualty/CASettings.aspx")
        Assert.Equal({"ICU", "NS02", "45"}, {"txtNS", "hdnNscode", "txtpgm"}.Select(AddressOf page.Value))
        Assert.Equal({False, True}, {"chkAutoVerification", "chkSowProRate"}.Select(AddressOf page.Checked))

        ' A nursing station of a single space counts as empty and is refused.
        page.PostBack("btSave", "txtNS", " ", "hdnNscode", "NS01", "txtpgm", "50")
        Assert.Contains("ShowError('Info','Nursing station should be entered');", page.Html)
        Assert.DoesNotContain("ShowSuccess", page.Html)
        ' The database still holds the first save, NS02 with 45 minutes, so the refused save wrote
        ' nothing.
        Assert.Equal("NS02|45", site.Sql("SELECT CAC_NSCODE, CSN_PENDPROCDGRACEMINTS FROM CASUALTYCOUNTER JOIN CASUALTYSETTINGS ON CSN_CACODE = CAC_CODE;"))
    End Sub

    <Fact>
    Public Sub MarksTheTickedPharmaciesAndRefusesNone()
        Dim page As New PageSession(site, "SYSADMIN")
        ' Unticks PH01 and ticks PH03, while PH02 keeps the tick it was rendered with; this leaves
        ' PH02 and PH03 flagged.
        page.PostBack("btnSaveDefaultPharm", PharmacyBox(page, "PH01"), Nothing, PharmacyBox(page, "PH03"), "on")
        Assert.Contains("ShowSuccess('Data updated successfully');", page.Html)
        Assert.Equal("PH02 PH03", CasualtyPharmacies())

        ' Unticking both remaining pharmacies leaves none ticked, which is refused without
        ' changing the flags.
        page.PostBack("btnSaveDefaultPharm", PharmacyBox(page, "PH02"), Nothing, PharmacyBox(page, "PH03"), Nothing)
        Assert.Contains("ShowError('Info','Please Select atleast one pharmacy');", page.Html)
        Assert.Equal("PH02 PH03", CasualtyPharmacies())
    End Sub

    <Fact>
    Public Sub LeavesMedicineRequestPharmacyEmptyWhenItIsNoCasualtyPharmacy()
        ' Once PH01 is no longer a casualty pharmacy, the medicine request pharmacy box stays
        ' empty. When CAC_REQUIREDMULTIPHARMREQ is 'N' it shows Main Pharmacy again.
        site.Sql("UPDATE PHARMACY SET PHC_CASUALTYPHARMACY = 'N' WHERE PH_CODE = 'PH01';")
        Assert.Equal("", New PageSession(site, "SYSADMIN").Value("txtMedicineRqstoPharmacy"))
        site.Sql("UPDATE CASUALTYCOUNTER SET CAC_REQUIREDMULTIPHARMREQ = 'N';")
        Assert.Equal("Main Pharmacy", New PageSession(site, "SYSADMIN").Value("txtMedicineRqstoPharmacy"))
    End Sub

    <Fact>
    Public Sub LogsAFailedLoadAndAFailedSave()
        ' Dropping PHC_CASUALTYPHARMACY makes the pharmacy query fail; the page still renders,
        ' without a pharmacy list, and logs the method.
        site.Sql("UPDATE CASUALTYCOUNTER SET CAC_REQUIREDMULTIPHARMREQ = 'N'; ALTER TABLE PHARMACY DROP COLUMN PHC_CASUALTYPHARMACY;")
        Dim page As New PageSession(site, "SYSADMIN")
        Assert.DoesNotContain("class=""Pharmacy""", page.Html)
        Assert.Contains("Method : LoadPharmacy", site.LogText)

        ' Without CASUALTYSETTINGS the grace minutes statement fails, so no success is shown and
        ' SaveCAParam is logged.
        site.Sql("DROP TABLE CASUALTYSETTINGS;")
        page.PostBack("btSave")
        Assert.DoesNotContain("ShowSuccess", page.Html)
        Assert.Contains("Method : SaveCAParam", site.LogText)
    End Sub

    Private Function CasualtyPharmacies() As String
        ' sqlite3 prints one code per line; the newlines become spaces.
        Return site.Sql("SELECT PH_CODE FROM PHARMACY WHERE PHC_CASUALTYPHARMACY = 'Y' ORDER BY PH_CODE;").Replace(vbLf, " ")
    End Function

    ''' <summary>The name of the checkbox in the pharmacy list row of this pharmacy code.</summary>
    Private Shared Function PharmacyBox(ByVal page As PageSession, ByVal code As String) As String
        ' Finds the repeater row prefix, such as rptPharmacy$ctl01$, from the hidden field that
        ' holds the code, and appends the checkbox id. With no match only the bare id is returned.
        Return Regex.Match(page.Html, "name=""(rptPharmacy\$ctl\d+\$)hdnphcode""[^>]*value=""" & code & """").Groups(1).Value & "chkSelelectPharmcy"
    End Function

End Class

<Collection("Site")>
Public Class CASettingsBLLTests

    Private ReadOnly site As SiteFixture
    Private ReadOnly bll As New CASettingsBLL

    Public Sub New(ByVal site As SiteFixture)
        Me.site = site
        site.Reset()
    End Sub

    <Fact>
    Public Sub LoadPharmacyFiltersByNameAndCasualtyFlag()
        ' Empty text matches every name; with 'Y' only the two flagged pharmacies remain, in name
        ' order.
        Assert.Equal({"PH02", "PH01"}, Codes(bll.LoadPharmacy("", "Y")))
        Assert.Equal({"PH02", "PH01", "PH03"}, Codes(bll.LoadPharmacy("", "")))
        ' Outpatient matches only PH03's name.
        Assert.Equal({"PH03"}, Codes(bll.LoadPharmacy("Outpatient", "")))
    End Sub

    <Fact>
    Public Sub SaveParametersRefusesAnUnknownCounter()
        ' No counter has code XX, so the update changes no row and the method returns False.
        Assert.False(bll.SaveParameters(New CASettingsDto With {.NsCode = "NS02", .ProcPendMin = 5}, "XX"))
        ' The cross join of the two one-row tables shows the counter and its grace minutes
        ' unchanged, so no settings row for XX was added.
        Assert.Equal("CA01|NS01|30", site.Sql("SELECT CAC_CODE, CAC_NSCODE, CSN_PENDPROCDGRACEMINTS FROM CASUALTYCOUNTER, CASUALTYSETTINGS;"))
    End Sub

    <Fact>
    Public Sub LoadParametersGivesDBNullForMissingMasterRows()
        ' The LEFT JOINs still return the counter row. Codes held on the counter itself survive,
        ' while names from deleted master rows and the deleted grace minutes come back as DBNull.
        site.Sql("DELETE FROM NURSINGSTATION; DELETE FROM PHARMACY WHERE PH_CODE = 'PH02'; DELETE FROM CASUALTYSETTINGS;")
        Dim row = bll.LoadParameters("CA01").Rows(0)
        Assert.Equal("NS01", row("NS_CODE"))
        Assert.All({"nsc_desc", "PHC_NAME", "ph_code", "CSN_PENDPROCDGRACEMINTS"}, Sub(column) Assert.IsType(Of DBNull)(row(column)))
        Assert.Equal("Casualty Store", row("ouc_desc"))
    End Sub

    Private Shared Function Codes(ByVal table As DataTable) As String()
        ' CStr turns each PH_CODE value into a string.
        Return table.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("PH_CODE"))).ToArray()
    End Function

End Class
