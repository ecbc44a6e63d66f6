Imports AlwaysBCCProp

''' <summary>
''' One test for each job of shared/JOBS.md, through UC1 as a host joins it.
''' </summary>
Public Class PageJobTests
    Inherits PageTestBase

    ''' <summary>
    ''' Every test starts with no saved AlwaysBCC settings, because all tests share the store under
    ''' the program's title.
    ''' </summary>
    Public Sub New()
        ClearSettings()
    End Sub

    <Fact>
    Public Sub J1_OpenPage_AppliesThemeAndCaptions_SeedsDefaults_AndReportsTheError()
        ' The caption is changed before the form shows, so the check that follows proves the page
        ' sets its captions from the language strings when it loads.
        Dim page As UC1 = OpenPage(Sub(p) Find(Of CheckBox)(p, "chkSaveByTo").Text = "before load")

        Assert.Equal("If ""To:"" Contains:", Find(Of CheckBox)(page, "chkSaveByTo").Text)
        Assert.Equal(Drawing.Color.FromArgb(234, 241, 250).ToArgb(), Find(Of Button)(page, "cmdSelectAddress").BackColor.ToArgb())
        ' Text boxes keep the window colour; only other controls get the theme colour.
        Assert.Equal(Drawing.SystemColors.Window, Find(Of TextBox)(page, "txtTo").BackColor)
        ' With nothing saved, opening the page saves the defaults.
        Assert.Equal("True", GetSetting(AppTitle, "AlwaysBCC", "AllEmail"))
        Assert.True(Find(Of CheckBox)(page, "chkBlindCopy").Checked)
        Assert.Equal("Choose at least one recipient for the copies.", Host.LastError)
        ' Seeding the defaults is not an edit, so the page is not Dirty and sends no status
        ' change.
        Assert.False(page.Dirty)
        Assert.Equal(0, Host.StatusChanges)
    End Sub

    <Fact>
    Public Sub J2_EditFilteringRules_FollowsTheRadioButtons_AndMarksDirty()
        Dim page As UC1 = OpenPage()
        Dim onlyThose As RadioButton = Find(Of RadioButton)(page, "optFilteringRuleOnlyThose")
        Dim bySubject As CheckBox = Find(Of CheckBox)(page, "chkSaveBySubject")
        Dim byFrom As CheckBox = Find(Of CheckBox)(page, "chkSaveByFrom")

        ' Typing a rule's text ticks that rule's box and switches to the "only those" choice.
        Find(Of TextBox)(page, "txtSaveBySubject").Text = "news"
        Assert.True(bySubject.Checked)
        Assert.True(onlyThose.Checked)
        Assert.True(page.Dirty)
        Assert.True(Host.StatusChanges > 0)

        ' Ticking a rule's box moves focus to that rule's text box.
        byFrom.CheckState = CheckState.Checked
        Assert.True(Find(Of TextBox)(page, "txtSaveByFrom").Focused)

        ' "All" unticks and disables the rule boxes but keeps their texts.
        Find(Of RadioButton)(page, "optFilteringRuleAll").Checked = True
        Assert.False(bySubject.Checked Or bySubject.Enabled Or byFrom.Checked Or byFrom.Enabled)
        Assert.Equal("news", Find(Of TextBox)(page, "txtSaveBySubject").Text)

        ' Returning re-ticks only the rules that still have text, so From stays unticked but
        ' enabled.
        onlyThose.Checked = True
        Assert.True(bySubject.Checked And bySubject.Enabled And byFrom.Enabled)
        Assert.False(byFrom.Checked)
    End Sub

    <Fact>
    Public Sub J3_ReportWhatIsMissing_TheFirstMissingItemWins()
        Dim page As UC1 = OpenPage()

        Find(Of TextBox)(page, "txtTo").Text = "ann@example.com"
        Assert.Equal("", Host.LastError)
        ' Typing then clearing the text leaves the To rule ticked with empty text, which counts as
        ' missing.
        Find(Of TextBox)(page, "txtSaveByTo").Text = "x"
        Find(Of TextBox)(page, "txtSaveByTo").Text = ""
        Find(Of CheckBox)(page, "chkSaveBySubject").CheckState = CheckState.Checked
        Assert.Equal("Type the text for the ""To:"" rule, or uncheck it.", Host.LastError)
        Find(Of TextBox)(page, "txtSaveByTo").Text = "ann"
        Assert.Equal("Type the text for the subject rule, or uncheck it.", Host.LastError)
        Find(Of TextBox)(page, "txtSaveBySubject").Text = "news"
        ' Three rules are ticked here in one order, yet the errors below name account name, then
        ' From, then Sent On Behalf Of, so the check order is fixed and does not follow the
        ' ticking order.
        Find(Of CheckBox)(page, "chkSaveBySentOnBehalfOf").CheckState = CheckState.Checked
        Find(Of CheckBox)(page, "chkSaveByFrom").CheckState = CheckState.Checked
        Find(Of CheckBox)(page, "chkSaveByAccountName").CheckState = CheckState.Checked
        Assert.Equal("Type the text for the account name rule, or uncheck it.", Host.LastError)
        Find(Of TextBox)(page, "txtSaveByAccountName").Text = "work"
        Assert.Equal("Type the text for the From rule, or uncheck it.", Host.LastError)
        Find(Of TextBox)(page, "txtSaveByFrom").Text = "bob"
        Assert.Equal("Type the text for the Sent On Behalf Of rule, or uncheck it.", Host.LastError)
    End Sub

    <Fact>
    Public Sub J4_HotHelp_SendsEachControlsHelpOnce_UntilReset()
        Dim page As UC1 = OpenPage()
        Dim allEmails As RadioButton = Find(Of RadioButton)(page, "optFilteringRuleAll")
        Dim sent As Integer

        ' Pointing at a control sends its help together with the current error.
        PointAt(allEmails, 10)
        Assert.Equal({"Sends a copy of every message you send.", "Choose at least one recipient for the copies."}, Host.HotHelps.Last())
        sent = Host.HotHelps.Count
        ' Moving within the same control sends nothing more.
        PointAt(allEmails, 20)
        Assert.Equal(sent, Host.HotHelps.Count)
        page.ResetHotHelp()
        PointAt(allEmails, 10)
        Assert.Equal(sent + 1, Host.HotHelps.Count)

        PointAt(Find(Of Button)(page, "cmdSelectAddress"), 10)
        Assert.Equal("Opens the address book to choose who gets a copy of your messages.", Host.HotHelps.Last()(0))
        ' This message resets the memory just as ResetHotHelp does: the count rises by one for
        ' pointing at the radio again, one for the button, and one more after the reset, giving
        ' sent + 3.
        page.SendPropMessage("ResetHelpText")
        PointAt(Find(Of Button)(page, "cmdSelectAddress"), 20)
        Assert.Equal(sent + 3, Host.HotHelps.Count)
    End Sub

    <Fact>
    Public Sub J5_PickRecipients_AppendsNamesAndAddresses_CancelKeepsThem_TypingClearsTag()
        Dim page As UC1 = OpenPage()
        Dim toBox As TextBox = Find(Of TextBox)(page, "txtTo")

        ' The answer is armed before the click, because PerformClick blocks until the modal dialog
        ' closes.
        AnswerNextDialog("Ann Lee <ann@example.com>; bob@example.com", True)
        Find(Of Button)(page, "cmdSelectAddress").PerformClick()
        Assert.Equal("Select Recipients", DialogTitle)
        ' Named entries show their name and bare addresses show the address, while Tag keeps only
        ' addresses; both are joined with "; ".
        Assert.Equal("Ann Lee; bob@example.com", toBox.Text)
        Assert.Equal("ann@example.com; bob@example.com", toBox.Tag)

        ' Cancelling yields no recipients, and the page keeps both its text and its Tag.
        AnswerNextDialog("Carl <carl@example.com>", False)
        Find(Of Button)(page, "cmdSelectAddress").PerformClick()
        Assert.Equal("Ann Lee; bob@example.com", toBox.Text)
        Assert.Equal("ann@example.com; bob@example.com", toBox.Tag)

        toBox.Text = "dan@example.com"
        Assert.Equal("", toBox.Tag)
        AnswerNextDialog("Eve <eve@example.com>", True)
        Find(Of Button)(page, "cmdSelectAddress").PerformClick()
        Assert.Equal("dan@example.com; eve@example.com", toBox.Tag)
    End Sub

    <Fact>
    Public Sub J6_Apply_SavesEverySetting_ToIsTheTagWhenPicked()
        ' Saved before opening so that the page loads them: txtTo then shows "Ann Lee" and its Tag
        ' holds the address.
        SaveSetting(AppTitle, "AlwaysBCC", "AllEmail", "True")
        SaveSetting(AppTitle, "AlwaysBCC", "ToDisplay", "Ann Lee")
        SaveSetting(AppTitle, "AlwaysBCC", "To", "ann@example.com")
        Dim page As UC1 = OpenPage()

        Find(Of TextBox)(page, "txtSaveBySubject").Text = "news"
        Find(Of CheckBox)(page, "chkBlindCopy").Checked = False
        page.Apply()
        Assert.False(page.Dirty)
        ' To is saved from the Tag, while ToDisplay is saved from the shown text.
        Assert.Equal("ann@example.com", GetSetting(AppTitle, "AlwaysBCC", "To"))
        Assert.Equal("Ann Lee", GetSetting(AppTitle, "AlwaysBCC", "ToDisplay"))
        Assert.Equal("False", GetSetting(AppTitle, "AlwaysBCC", "AllEmail"))
        ' Rule switches are saved as "1" or "0", while AllEmail is saved as "True" or "False".
        Assert.Equal("1", GetSetting(AppTitle, "AlwaysBCC", "SubjectLineEnabled"))
        Assert.Equal("news", GetSetting(AppTitle, "AlwaysBCC", "SubjectLine"))
        Assert.Equal("0", GetSetting(AppTitle, "AlwaysBCC", "SendAsBlind"))

        ' Typing cleared the Tag, so To is saved from the text, trimmed.
        Find(Of TextBox)(page, "txtTo").Text = "carl@example.com "
        page.Apply()
        Assert.Equal("carl@example.com", GetSetting(AppTitle, "AlwaysBCC", "To"))
    End Sub

    <Fact>
    Public Sub J7_LoadValues_BringsBackTheSavedSettings()
        Dim page As UC1 = OpenPage()
        Find(Of TextBox)(page, "txtTo").Text = "ann@example.com"
        Find(Of TextBox)(page, "txtSaveByFrom").Text = "bob"
        Find(Of CheckBox)(page, "chkOneOffsWanted").Checked = True
        page.Apply()

        Find(Of TextBox)(page, "txtTo").Text = "carl@example.com"
        Find(Of RadioButton)(page, "optFilteringRuleAll").Checked = True
        Find(Of CheckBox)(page, "chkOneOffsWanted").Checked = False
        page.LoadValues()

        Assert.Equal("ann@example.com", Find(Of TextBox)(page, "txtTo").Text)
        Assert.True(Find(Of RadioButton)(page, "optFilteringRuleOnlyThose").Checked)
        Assert.True(Find(Of CheckBox)(page, "chkSaveByFrom").Checked)
        Assert.Equal("bob", Find(Of TextBox)(page, "txtSaveByFrom").Text)
        Assert.True(Find(Of CheckBox)(page, "chkOneOffsWanted").Checked)
        Assert.False(page.Dirty)
    End Sub

    <Fact>
    Public Sub J8_ModuleConfiguredCorrectly_IsNoOnlyWhileToAndToDisplayAreEmpty()
        Dim page As UC1 = OpenPage()

        ' Only this message is checked; any other message answers "ok".
        Assert.Equal("no", page.SendPropMessage("ModuleConfiguredCorrectly"))
        Assert.Equal("ok", page.SendPropMessage("AnythingElse"))
        ' The saved settings are read when the message arrives, so a ToDisplay saved after opening
        ' already changes the answer.
        SaveSetting(AppTitle, "AlwaysBCC", "ToDisplay", "Ann Lee")
        Assert.Equal("ok", page.SendPropMessage("ModuleConfiguredCorrectly"))
    End Sub

    <Fact>
    Public Sub J9_Enabled_FollowsTheHost_AndWarnsWhileNotConfigured()
        SaveSetting(AppTitle, "AlwaysBCC", "AllEmail", "True")
        SaveSetting(AppTitle, "AlwaysBCC", "To", "ann@example.com")
        Dim page As UC1 = OpenPage()
        Dim api As ElnetoInterfaceEngine.IModulePropAPI = page

        ' The timer keeps polling until some modal dialog appears, so DialogTitle stays Nothing
        ' while the module is configured.
        AnswerNextDialog("", True)
        api.Enabled = False
        Assert.False(Find(Of GroupBox)(page, "frmTo").Enabled Or Find(Of GroupBox)(page, "frmFilteringRules").Enabled)
        api.Enabled = True
        Assert.True(Find(Of GroupBox)(page, "frmTo").Enabled And Find(Of GroupBox)(page, "frmFilteringRules").Enabled)
        Assert.Null(DialogTitle)

        ' With To deleted, the still-running timer from earlier catches the warning shown when the
        ' page is enabled again.
        DeleteSetting(AppTitle, "AlwaysBCC", "To")
        api.Enabled = True
        Assert.Equal("Module not configured", DialogTitle)
        Assert.Equal("The Always BCC module has no recipient yet, so it sends no copies." & vbCrLf &
                     "Choose a recipient with the To... button, then apply.", DialogText)
    End Sub

End Class
