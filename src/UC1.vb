' Settings page for a module that adds a fixed recipient to outgoing mail, stored through
' GetSetting/SaveSetting under the section in m_section. The host gives this control a host object
' (SetHost), then calls LoadValues, Apply, Dirty and SendPropMessage through the module property
' interface. Each user edit goes through an event handler into SetDirty, which marks the page
' dirty, tells the host, and recomputes the error message with RefreshErrorState. Hover help and
' that error message reach the host together through HandleMouseMove. While m_initializing is set,
' loading values into the controls neither marks the page dirty nor runs the auto-check rules in
' the text handlers.
Imports ElnetoInterfaceEngine
Imports ElnetoShared
Imports Redemption
<System.Runtime.InteropServices.ProgId("UC1_NET.UC1")> Partial Public Class UC1
    Inherits System.Windows.Forms.UserControl
    Implements ElnetoInterfaceEngine.IModulePropAPI

    ' ============================================================
    '        MODULE CONFIGURATION CONSTANTS AND VARIABLES
    ' ============================================================

    Private Const m_section As String = "AlwaysBCC"
    ''' <summary>
    ''' Inserted between language strings in the warning that Enabled shows when no recipient has
    ''' been saved.
    ''' </summary>
    Private Const m_friendlyName As String = "Always BCC"

    ' ============================================================
    '                      MODULE LOCALS
    ' ============================================================

    Private m_host As Object
    ''' <summary>
    ''' Late-bound host; OnStatusChange and SetHotHelp are resolved on it at run time, and both are
    ''' skipped while it is Nothing.
    ''' </summary>
    Private m_isDirty As Boolean
    ''' <summary>
    ''' Set to True only while UserControl_Load runs; handlers test it so that values loaded into
    ''' the controls are not taken as user edits.
    ''' </summary>
    Private m_initializing As Boolean
    Private m_manualSetting As Boolean
    ''' <summary>
    ''' Name of the control whose help was last sent to the host; an empty value makes the next
    ''' hover send again.
    ''' </summary>
    Private m_lastHotHelp As String
    ''' <summary>
    ''' Message from the first failed check in RefreshErrorState, or empty when every check passes;
    ''' sent to the host with every help update.
    ''' </summary>
    Private m_errorState As String
    ''' <summary>
    ''' Filled by LoadHelpText and read by HandleMouseMove; a text box shares its check box's key,
    ''' so both give the same help.
    ''' </summary>
    Private m_helpTexts As Dictionary(Of String, String) 'Dictionary(of control name, help text)
    Private m_langStrings As Dictionary(Of String, String)
    ''' <summary>
    ''' True only while the address picker is writing txtTo, so txtTo_TextChanged keeps the Tag the
    ''' picker is about to set.
    ''' </summary>
    Private m_inToClick As Boolean


    ' ============================================================
    '                 PRIVATE SUBS AND FUNCTIONS
    ' ============================================================

    Private Sub SetDirty()

        ' Any error here is shown in a message box and goes no further.
        On Error GoTo errCatch

        If Not m_initializing Then
            m_isDirty = True
            ' During loading the page is neither marked dirty nor reported, but the error state
            ' below is still recomputed.
            If Not m_host Is Nothing Then m_host.OnStatusChange()
        End If

        RefreshErrorState()

        Exit Sub
errCatch:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, vbOKOnly, m_section & ".SetDirty")

    End Sub

    Private Sub RefreshErrorState()

        ' The checks run in order and only the first failure is shown. For example, with txtTo
        ' empty and the subject filter checked with no text, only the message for the empty To box
        ' appears; once To is filled, the subject message shows.
        If txtTo.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 20)
        ElseIf chkSaveByTo.CheckState = CheckState.Checked And txtSaveByTo.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 21)
        ElseIf chkSaveBySubject.CheckState = CheckState.Checked And txtSaveBySubject.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 22)
        ElseIf chkSaveByAccountName.CheckState = CheckState.Checked And txtSaveByAccountName.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 44)
        ElseIf chkSaveByFrom.CheckState = CheckState.Checked And txtSaveByFrom.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 36)
        ElseIf chkSaveBySentOnBehalfOf.CheckState = CheckState.Checked And txtSaveBySentOnBehalfOf.Text = "" Then
            m_errorState = YSUtil_GetHelpForControl(m_langStrings, 37)
        Else
            m_errorState = ""
        End If


        ' Passing an empty name clears m_lastHotHelp and sends the new error state at once with
        ' empty help, so the host shows it without waiting for the mouse to move.
        HandleMouseMove("")

    End Sub

    ''' <summary>
    ''' Appends picked recipients to what is already there. Text holds display names and Tag holds
    ''' addresses, both joined by "; " in the same order. For example, Text "A" with Tag "a1", plus
    ''' a pick named "B" with address "b1", gives Text "A; B" and Tag "a1; b1". Typed text has no
    ''' Tag, so it is kept as its own addresses, as Apply saves it.
    ''' </summary>
    Private Sub cmdSelectAddress_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSelectAddress.Click

        ' txtTo.Text is set before txtTo.Tag below; this flag stops the TextChanged raised by that
        ' assignment from blanking the Tag in between.
        m_inToClick = True

        Dim safeRcpts As Redemption.SafeRecipients
        Dim safeRcpt As Redemption.SafeRecipient
        Dim ctr As Integer
        Dim result As String = ""
        Dim resultAddresses As String = ""

        '-----------------------------------------------------------------
        ' This calls the Redemption MAPIUtils class to provide an
        ' Outlook address picker.
        '-----------------------------------------------------------------
        Dim mUtils As Redemption.MAPIUtils 'Declare a MAPIUtils object
        mUtils = CreateObject("SSOutlook.SSMAPIUtils") 'Create a MAPIUtils object
        With mUtils
            ' The two language strings are passed as texts for the address book dialog; the other
            ' arguments are passed as the call gives them.
            safeRcpts = .AddressBook(, YSUtil_GetHelpForControl(m_langStrings, 24), , , 1, YSUtil_GetHelpForControl(m_langStrings, 25))
            If Not safeRcpts Is Nothing Then
                ' The current text and addresses are only taken as the starting point when
                ' something was picked, so cancelling or picking nobody leaves txtTo untouched.
                If safeRcpts.Count > 0 Then
                    result = txtTo.Text
                    resultAddresses = IIf(Trim(txtTo.Tag) = "", txtTo.Text, txtTo.Tag)
                End If
                'add recipients to To:
                For ctr = 1 To safeRcpts.Count
                    safeRcpt = safeRcpts.Item(ctr)
                    If result <> "" Then
                        result &= "; "
                        resultAddresses &= "; "
                    End If
                    ' A recipient with no display name shows its address in the text, so Text and
                    ' Tag keep the same number of entries.
                    If safeRcpt.Name = "" Then
                        result &= safeRcpt.Address
                    Else
                        result &= safeRcpt.Name
                    End If
                    resultAddresses &= safeRcpt.Address
                    safeRcpt = Nothing
                Next ctr
                If safeRcpts.Count > 0 Then
                    txtTo.Text = result
                    txtTo.Tag = resultAddresses
                End If
                safeRcpts = Nothing
            End If
            ' Cleanup runs whether or not anything was picked.
            .Cleanup()
        End With
        mUtils = Nothing

        m_inToClick = False

    End Sub

    ''' <summary>
    ''' Unchecking each filter box raises its CheckStateChanged handler, which only reacts to a box
    ''' becoming checked, so this does not switch back to the other option. The filter texts are
    ''' kept, so choosing the other option later can check their boxes again.
    ''' </summary>
    Private Sub optFilteringRuleAll_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleAll.CheckedChanged

        If optFilteringRuleAll.Checked = True Then

            chkSaveByTo.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSaveBySubject.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSaveByAccountName.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSaveByFrom.CheckState = System.Windows.Forms.CheckState.Unchecked
            chkSaveBySentOnBehalfOf.CheckState = System.Windows.Forms.CheckState.Unchecked

            chkSaveByTo.Enabled = False
            chkSaveBySubject.Enabled = False
            chkSaveByAccountName.Enabled = False
            chkSaveByFrom.Enabled = False
            chkSaveBySentOnBehalfOf.Enabled = False
            txtSaveByTo.Enabled = False
            txtSaveBySubject.Enabled = False
            txtSaveByAccountName.Enabled = False
            txtSaveByFrom.Enabled = False
            txtSaveBySentOnBehalfOf.Enabled = False

            SetDirty()

        End If

    End Sub

    ''' <summary>
    ''' Wired to the All option's CheckedChanged event; it acts only when the "only those" option
    ''' ends up checked, enabling the filter controls again and rechecking each box whose text is
    ''' not empty.
    ''' </summary>
    Private Sub optFilteringRuleOnlyThose_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFilteringRuleAll.CheckedChanged

        If optFilteringRuleOnlyThose.Checked = True Then

            chkSaveByTo.Enabled = True
            chkSaveBySubject.Enabled = True
            chkSaveByAccountName.Enabled = True
            chkSaveByFrom.Enabled = True
            chkSaveBySentOnBehalfOf.Enabled = True
            txtSaveByTo.Enabled = True
            txtSaveBySubject.Enabled = True
            txtSaveByAccountName.Enabled = True
            txtSaveByFrom.Enabled = True
            txtSaveBySentOnBehalfOf.Enabled = True

            ' Checking a box here raises its CheckStateChanged handler, which also sets this
            ' option and moves focus to that text box, so after these lines focus rests on the
            ' last filter box that was checked.
            If txtSaveBySubject.Text <> "" Then chkSaveBySubject.CheckState = CheckState.Checked
            If txtSaveByTo.Text <> "" Then chkSaveByTo.CheckState = CheckState.Checked
            If txtSaveByAccountName.Text <> "" Then chkSaveByAccountName.CheckState = CheckState.Checked
            If txtSaveByFrom.Text <> "" Then chkSaveByFrom.CheckState = CheckState.Checked
            If txtSaveBySentOnBehalfOf.Text <> "" Then chkSaveBySentOnBehalfOf.CheckState = CheckState.Checked

            SetDirty()

        End If

    End Sub

    Private Sub optMeetingItemsDisclude_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If eventSender.Checked Then
            SetDirty()
        End If

    End Sub

    Private Sub optMeetingItemsInclude_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If eventSender.Checked Then
            SetDirty()
        End If

    End Sub

    Private Sub optMeetingItemsOnly_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs)

        If eventSender.Checked Then
            SetDirty()
        End If

    End Sub

    ''' <summary>
    ''' Typing into a filter text checks its box and selects the "only those" rule; clearing the
    ''' text does not uncheck the box, so RefreshErrorState then reports the empty filter.
    ''' </summary>
    Private Sub txtSaveBySubject_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySubject.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveBySubject.Text <> "" Then
                chkSaveBySubject.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        ' Called even during loading so the error state follows the loaded text; SetDirty itself
        ' leaves the dirty flag alone then.
        SetDirty()

    End Sub

    Private Sub txtSaveByName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByName.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveByName.Text <> "" Then
                chkSaveByName.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        SetDirty()

    End Sub

    Private Sub txtSaveByAccountName_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByAccountName.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveByAccountName.Text <> "" Then
                chkSaveByAccountName.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        SetDirty()

    End Sub

    Private Sub txtSaveByTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByTo.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveByTo.Text <> "" Then
                chkSaveByTo.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        SetDirty()

    End Sub

    Private Sub txtSaveByFrom_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveByFrom.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveByFrom.Text <> "" Then
                chkSaveByFrom.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        SetDirty()

    End Sub

    Private Sub txtSaveBySentOnBehalfOf_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSaveBySentOnBehalfOf.TextChanged

        'if text is entered, automatically turn on this option
        If m_initializing = False Then
            If txtSaveBySentOnBehalfOf.Text <> "" Then
                chkSaveBySentOnBehalfOf.CheckState = CheckState.Checked
                optFilteringRuleOnlyThose.Checked = True
            End If
        End If

        SetDirty()

    End Sub

    Private Sub txtTo_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtTo.TextChanged

        '********************************************************************************
        ' If the 'To' textbox is cleared by manually deleting the text OR by using the
        ' select address dialog box, then clear out the textbox's TAG, as well.
        '********************************************************************************

        If Not m_initializing And Not m_inToClick Then
            txtTo.Tag = ""
        End If

        SetDirty()

    End Sub

    Private Sub chkBlindCopy_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkBlindCopy.CheckStateChanged

        SetDirty()

    End Sub

    Private Sub chkSaveByTo_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByTo.CheckStateChanged

        ' Only a box becoming checked by the user selects the filtering option and focuses its
        ' text; unchecking just marks the page dirty.
        If m_initializing = False And chkSaveByTo.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveByTo.Focus()
        End If

        SetDirty()

    End Sub

    Private Sub chkSaveBySubject_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySubject.CheckStateChanged

        If m_initializing = False And chkSaveBySubject.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveBySubject.Focus()
        End If

        SetDirty()

    End Sub

    Private Sub chkSaveByName_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByName.CheckStateChanged

        If m_initializing = False And chkSaveByName.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveByName.Focus()
        End If

        SetDirty()

    End Sub

    Private Sub chkSaveByAccountName_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByAccountName.CheckStateChanged

        If m_initializing = False And chkSaveByAccountName.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveByAccountName.Focus()
        End If

        SetDirty()

    End Sub

    Private Sub chkSaveByFrom_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveByFrom.CheckStateChanged

        If m_initializing = False And chkSaveByFrom.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveByFrom.Focus()
        End If

        SetDirty()

    End Sub

    Private Sub chkSaveBySentOnBehalfOf_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkSaveBySentOnBehalfOf.CheckStateChanged

        If m_initializing = False And chkSaveBySentOnBehalfOf.CheckState = CheckState.Checked Then
            optFilteringRuleOnlyThose.Checked = True
            txtSaveBySentOnBehalfOf.Focus()
        End If

        SetDirty()

    End Sub

    ''' <summary>
    ''' A click on this box raises both this event and CheckStateChanged, so SetDirty runs twice;
    ''' the resulting state is the same either way.
    ''' </summary>
    Private Sub chkBlindCopy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBlindCopy.CheckedChanged

        SetDirty()

    End Sub

    Private Sub chkOneOffsWanted_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOneOffsWanted.CheckedChanged

        SetDirty()

    End Sub

    ' ============================================================
    '               CONTROL GENERAL EVENTS AND FUNCTIONS
    ' ============================================================

    Private Sub UserControl_Load() Handles Me.Load

        ' Must be set before LoadValues so that loading does not mark the page dirty or auto-check
        ' filter boxes.
        m_initializing = True

        '-----------------------------------------------------------------
        ' SET THE COLORS AND CONTROL POSITIONS, LOAD SYSTEM VARIABLES,
        ' LOAD INI LOCALS, AND LOAD UI
        '-----------------------------------------------------------------

        YSUtil_SetTheme(Me)
        ' Language strings have to be loaded first because the captions, help texts and error
        ' messages below all read m_langStrings.
        YSUtil_LoadLanguageStrings(m_langStrings, m_section)
        SetControlsWithLocalStrings()
        LoadHelpText()
        LoadValues()
        ' Computes the first error message from the loaded values, so a missing recipient shows as
        ' soon as the page opens.
        RefreshErrorState()

        m_initializing = False
        ' Cleared again here because handlers that ran during loading may have touched the flag.
        m_isDirty = False

    End Sub

    Private Sub UserControl_Terminate()

        m_host = Nothing

    End Sub

    ' ============================================================
    '               INTERFACE IMPLEMENTATIONS
    ' ============================================================

    Public Sub SetHost(ByRef theHost As Object) Implements IModulePropAPI.SetHost

        ' Until this is called, dirty notifications and hot help are not sent anywhere.
        m_host = theHost

    End Sub

    Public ReadOnly Property Dirty() As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Dirty
        Get

            ' True after any user edit since the last LoadValues or successful Apply.
            Return m_isDirty

        End Get
    End Property

    ''' <summary>
    ''' Shadows the control's own Enabled and can only be set.
    ''' </summary>
    Public Shadows WriteOnly Property Enabled() As Boolean Implements ElnetoInterfaceEngine.IModulePropAPI.Enabled
        Set(ByVal Value As Boolean)

            Dim ctl As Object

            ' Only direct children are set; controls inside the frames follow their container's
            ' state.
            For Each ctl In Me.Controls
                ctl.Enabled = Value
            Next

            ' On enabling, the recipient that has been saved is checked, not what is typed, so
            ' unsaved edits do not stop the warning.
            If Value And SendPropMessage("ModuleConfiguredCorrectly") = "no" Then
                ' Enabled can be set before Load has run, so the language strings are loaded here
                ' if they are still missing.
                If m_langStrings Is Nothing Then YSUtil_LoadLanguageStrings(m_langStrings, m_section)
                ' Warning built from language strings with the friendly name inserted and a line
                ' break before the last part.
                MsgBox(YSUtil_GetHelpForControl(m_langStrings, 26) & _
                       m_friendlyName & _
                       YSUtil_GetHelpForControl(m_langStrings, 27) & _
                       vbCrLf & _
                       YSUtil_GetHelpForControl(m_langStrings, 28), vbOKOnly, YSUtil_GetHelpForControl(m_langStrings, 29))
            End If
        End Set
    End Property

    Public Sub ResetHotHelp() Implements ElnetoInterfaceEngine.IModulePropAPI.ResetHotHelp

        ' The next hover over any control sends its help again, even over the control shown last.
        m_lastHotHelp = ""

    End Sub

    Public Sub Apply() Implements ElnetoInterfaceEngine.IModulePropAPI.Apply

        ' If a write fails, the error is shown, m_isDirty stays True and any keys already written
        ' keep their new values.
        On Error GoTo errCatch

        SaveSetting(YSUtil_GetAppTitle(), m_section, "AllEmail", optFilteringRuleAll.Checked)
        ' CheckState is stored as its number, while the Checked flags further down are stored as
        ' True or False text; LoadValues reads each back in the same form.
        SaveSetting(YSUtil_GetAppTitle(), m_section, "SubjectLineEnabled", chkSaveBySubject.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "SubjectLine", txtSaveBySubject.Text)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "AccountNameEnabled", chkSaveByAccountName.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "AccountName", txtSaveByAccountName.Text)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailToEnabled", chkSaveByTo.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailTo", txtSaveByTo.Text)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailFromEnabled", chkSaveByFrom.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailFrom", txtSaveByFrom.Text)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOfEnabled", chkSaveBySentOnBehalfOf.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOf", txtSaveBySentOnBehalfOf.Text)
        ' Display text and addresses are stored apart. For example, Text "A; B" with Tag "a1; b1"
        ' stores ToDisplay "A; B" and To "a1; b1", while typed text with no Tag stores the same
        ' text under both keys.
        SaveSetting(YSUtil_GetAppTitle(), m_section, "ToDisplay", Trim(txtTo.Text))
        If Trim(txtTo.Tag) = "" Then
            SaveSetting(YSUtil_GetAppTitle(), m_section, "To", Trim(txtTo.Text)) 'will happen when manually entered
        Else
            SaveSetting(YSUtil_GetAppTitle(), m_section, "To", Trim(txtTo.Tag)) 'will happen when selected from address list
        End If
        SaveSetting(YSUtil_GetAppTitle(), m_section, "SendAsBlind", chkBlindCopy.CheckState)
        SaveSetting(YSUtil_GetAppTitle(), m_section, "OneOffsWanted", chkOneOffsWanted.Checked)

        ' Reached only when every write succeeded.
        m_isDirty = False

        Exit Sub
errCatch:
        YSUtil_MsgBox("Error occurred.  Reason: " & Err.Description, vbOKOnly, m_section & ".Apply")

    End Sub

    Public Sub LoadValues() Implements ElnetoInterfaceEngine.IModulePropAPI.LoadValues

        Dim lastLineNumber As Integer
        Dim setting As String

        On Error GoTo errCatch

        ' lastLineNumber is a progress marker shown in the error box so a failing read can be
        ' located; the numbers are just labels.
        lastLineNumber = 2

        m_manualSetting = False

        ' A missing AllEmail key, returned as the "Not Found" default, is taken as a first run and
        ' a full set of defaults is written before anything is read.
        setting = GetSetting(YSUtil_GetAppTitle(), m_section, "AllEmail", "Not Found")

        lastLineNumber = 4

        If setting = "Not Found" Then
            SaveSetting(YSUtil_GetAppTitle(), m_section, "AllEmail", "True")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "SubjectLineEnabled", "0")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "SubjectLine", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "AccountNameEnabled", "0")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "AccountName", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailToEnabled", "0")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailTo", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailFromEnabled", "0")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "EmailFrom", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOfEnabled", "0")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOf", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "To", "")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "SendAsBlind", "1")
            SaveSetting(YSUtil_GetAppTitle(), m_section, "MeetingItemsStatus", "Both")
        End If

        lastLineNumber = 9
        ' The stored text, such as "1", is converted to a CheckState on assignment; text that does
        ' not convert goes to the error handler.
        chkSaveBySubject.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "SubjectLineEnabled", "0")

        lastLineNumber = 10
        txtSaveBySubject.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "SubjectLine", "")
        lastLineNumber = 11
        chkSaveByAccountName.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "AccountNameEnabled", "0")
        lastLineNumber = 12
        txtSaveByAccountName.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "AccountName", "")
        lastLineNumber = 13
        chkSaveByTo.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "EmailToEnabled", "0")
        lastLineNumber = 14
        txtSaveByTo.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "EmailTo", "")
        lastLineNumber = 15
        chkSaveByFrom.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "EmailFromEnabled", "0")
        lastLineNumber = 16
        txtSaveByFrom.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "EmailFrom", "")
        lastLineNumber = 17
        chkSaveBySentOnBehalfOf.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOfEnabled", "0")
        lastLineNumber = 18
        txtSaveBySentOnBehalfOf.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "SentOnBehalfOf", "")
        lastLineNumber = 22
        ' Text must be set before Tag: when this runs outside loading, the TextChanged handler
        ' blanks the Tag, and the next line then restores the saved addresses.
        txtTo.Text = GetSetting(YSUtil_GetAppTitle(), m_section, "ToDisplay", "")
        txtTo.Tag = GetSetting(YSUtil_GetAppTitle(), m_section, "To", "")
        lastLineNumber = 24
        chkBlindCopy.CheckState = GetSetting(YSUtil_GetAppTitle(), m_section, "SendAsBlind", "0")
        chkOneOffsWanted.Checked = GetSetting(YSUtil_GetAppTitle(), m_section, "OneOffsWanted", "False")
        lastLineNumber = 25
        ' Selecting the option last lets its handler see the filter boxes already loaded. If All
        ' becomes checked, its handler unchecks and disables those boxes, so their saved "enabled"
        ' values do not show while All is chosen.
        If GetSetting(YSUtil_GetAppTitle(), m_section, "AllEmail", "True") = "True" Then
            optFilteringRuleAll.Checked = True
        Else
            optFilteringRuleOnlyThose.Checked = True
        End If
        lastLineNumber = 26
        setting = GetSetting(YSUtil_GetAppTitle(), m_section, "MeetingItemsStatus", "Both")

        ' When the host calls this outside of loading, the handlers above will have marked the
        ' page dirty; reloaded values count as clean.
        m_isDirty = False

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Exit Sub
errCatch:
        ' On failure the cursor is still reset, and the dirty flag is left as the handlers set it.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        YSUtil_MsgBox(Err.Description & "  LastLineNumber: " & lastLineNumber, MsgBoxStyle.OkOnly, m_section & ".LoadValues")

    End Sub

    Public Function SendPropMessage(ByRef theMessage As String, Optional ByRef theData As String = "") As String Implements ElnetoInterfaceEngine.IModulePropAPI.SendPropMessage

        ' Any message not listed below, and ResetHelpText itself, returns "ok".
        Dim retVal As String = "ok"

        If theMessage = "ResetHelpText" Then
            m_lastHotHelp = ""
        ElseIf theMessage = "ModuleConfiguredCorrectly" Then
            ' Reads the saved settings, not the controls, so "no" means nothing at all has been
            ' saved as the recipient, either as addresses or as display text.
            If GetSetting(YSUtil_GetAppTitle(), m_section, "To", "") = "" And GetSetting(YSUtil_GetAppTitle(), m_section, "ToDisplay", "") = "" Then
                retVal = "no"
            End If
        End If

        Return retVal

    End Function


    ' ============================================================
    '               INTRA-MODULE EVENTS AND FUNCTIONS
    ' ============================================================

    Private Sub LoadHelpText()

        ' Rebuilt from scratch on each call; Add fails on a repeated key, so every control listed
        ' needs a different Name.
        m_helpTexts = New Dictionary(Of String, String)

        ' Each help index here is one less than the caption index SetControlsWithLocalStrings uses
        ' for the same control, for example 0 and 1 for the select button; new controls should
        ' keep that pairing.
        m_helpTexts.Add(cmdSelectAddress.Name, YSUtil_GetHelpForControl(m_langStrings, 0))
        m_helpTexts.Add(optFilteringRuleAll.Name, YSUtil_GetHelpForControl(m_langStrings, 2))
        m_helpTexts.Add(optFilteringRuleOnlyThose.Name, YSUtil_GetHelpForControl(m_langStrings, 4))
        m_helpTexts.Add(frmFilteringRules.Name, YSUtil_GetHelpForControl(m_langStrings, 6))
        m_helpTexts.Add(chkSaveByTo.Name, YSUtil_GetHelpForControl(m_langStrings, 8))
        m_helpTexts.Add(chkSaveBySubject.Name, YSUtil_GetHelpForControl(m_langStrings, 10))
        m_helpTexts.Add(chkSaveByName.Name, YSUtil_GetHelpForControl(m_langStrings, 12))
        m_helpTexts.Add(chkSaveByFrom.Name, YSUtil_GetHelpForControl(m_langStrings, 38))
        m_helpTexts.Add(chkSaveBySentOnBehalfOf.Name, YSUtil_GetHelpForControl(m_langStrings, 40))
        m_helpTexts.Add(chkSaveByAccountName.Name, YSUtil_GetHelpForControl(m_langStrings, 42))
        m_helpTexts.Add(chkBlindCopy.Name, YSUtil_GetHelpForControl(m_langStrings, 14))
        m_helpTexts.Add(frmOptions.Name, YSUtil_GetHelpForControl(m_langStrings, 16))
        m_helpTexts.Add(frmTo.Name, YSUtil_GetHelpForControl(m_langStrings, 18))
        m_helpTexts.Add(chkOneOffsWanted.Name, YSUtil_GetHelpForControl(m_langStrings, 46))

    End Sub

    Private Sub SetControlsWithLocalStrings()

        ' Must run after the language strings are loaded.
        cmdSelectAddress.Text = YSUtil_GetHelpForControl(m_langStrings, 1)
        optFilteringRuleAll.Text = YSUtil_GetHelpForControl(m_langStrings, 3)
        optFilteringRuleOnlyThose.Text = YSUtil_GetHelpForControl(m_langStrings, 5)
        frmFilteringRules.Text = YSUtil_GetHelpForControl(m_langStrings, 7)
        chkSaveByTo.Text = YSUtil_GetHelpForControl(m_langStrings, 9)
        chkSaveBySubject.Text = YSUtil_GetHelpForControl(m_langStrings, 11)
        chkSaveByName.Text = YSUtil_GetHelpForControl(m_langStrings, 13)
        chkSaveByAccountName.Text = YSUtil_GetHelpForControl(m_langStrings, 43)
        chkSaveByFrom.Text = YSUtil_GetHelpForControl(m_langStrings, 39)
        chkSaveBySentOnBehalfOf.Text = YSUtil_GetHelpForControl(m_langStrings, 41)
        chkBlindCopy.Text = YSUtil_GetHelpForControl(m_langStrings, 15)
        frmOptions.Text = YSUtil_GetHelpForControl(m_langStrings, 17)
        frmTo.Text = YSUtil_GetHelpForControl(m_langStrings, 19)
        chkOneOffsWanted.Text = YSUtil_GetHelpForControl(m_langStrings, 47)

    End Sub


    Private Sub HandleMouseMove(ByRef theControlName As String)

        Dim helpText As String = ""

        ' Without a host nothing is recorded, so m_lastHotHelp stays unchanged.
        If Not m_host Is Nothing Then
            If theControlName = "" Then
                m_lastHotHelp = ""
                m_host.SetHotHelp(helpText, m_errorState)
            ElseIf m_lastHotHelp <> theControlName Then
                m_lastHotHelp = theControlName
                helpText = YSUtil_GetHelpForControl(m_helpTexts, theControlName)
                m_host.SetHotHelp(helpText, m_errorState)
            End If
        End If

    End Sub


    Private Sub cmdSelectAddress_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdSelectAddress.MouseMove
        ' The extra parentheses pass a copy of the name to the ByRef parameter.
        HandleMouseMove((cmdSelectAddress.Name))

    End Sub

    Private Sub txtTo_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtTo.MouseMove
        ' The To box shows the select button's help.
        HandleMouseMove((cmdSelectAddress.Name))

    End Sub

    Private Sub frmTo_MouseMove( _
        ByRef Button As Short, _
        ByRef Shift As Short, _
        ByRef X As Single, _
        ByRef Y As Single _
    )
        HandleMouseMove((cmdSelectAddress.Name))

    End Sub

    Private Sub frmFilteringRules_MouseMove( _
        ByRef Button As Short, _
        ByRef Shift As Short, _
        ByRef X As Single, _
        ByRef Y As Single _
    )
        HandleMouseMove(frmFilteringRules.Text)

    End Sub

    Private Sub optFilteringRuleAll_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleAll.MouseMove
        HandleMouseMove(optFilteringRuleAll.Name)

    End Sub

    Private Sub optFilteringRuleOnlyThose_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles optFilteringRuleOnlyThose.MouseMove
        HandleMouseMove(optFilteringRuleOnlyThose.Name)

    End Sub

    Private Sub chkSaveByTo_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByTo.MouseMove
        HandleMouseMove((chkSaveByTo.Name))

    End Sub

    Private Sub txtSaveByTo_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByTo.MouseMove
        ' A filter text box uses its check box's help key, so the help stays the same across the
        ' pair.
        HandleMouseMove((chkSaveByTo.Name))

    End Sub

    Private Sub chkSaveBySubject_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveBySubject.MouseMove
        HandleMouseMove((chkSaveBySubject.Name))

    End Sub

    Private Sub txtSaveBySubject_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveBySubject.MouseMove
        HandleMouseMove((chkSaveBySubject.Name))

    End Sub

    Private Sub chkSaveByName_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByName.MouseMove
        HandleMouseMove((chkSaveByName.Name))

    End Sub

    Private Sub txtSaveByName_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByName.MouseMove
        HandleMouseMove((chkSaveByName.Name))

    End Sub

    Private Sub chkSaveByAccountName_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByAccountName.MouseMove
        HandleMouseMove((chkSaveByAccountName.Name))

    End Sub

    Private Sub txtSaveByAccountName_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByAccountName.MouseMove
        HandleMouseMove((chkSaveByAccountName.Name))

    End Sub

    Private Sub chkSaveByFrom_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveByFrom.MouseMove
        HandleMouseMove((chkSaveByFrom.Name))

    End Sub

    Private Sub txtSaveByFrom_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveByFrom.MouseMove
        HandleMouseMove((chkSaveByFrom.Name))

    End Sub

    Private Sub chkSaveBySentOnBehalfOf_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkSaveBySentOnBehalfOf.MouseMove
        HandleMouseMove((chkSaveBySentOnBehalfOf.Name))

    End Sub

    Private Sub txtSaveBySentOnBehalfOf_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSaveBySentOnBehalfOf.MouseMove
        HandleMouseMove((chkSaveBySentOnBehalfOf.Name))

    End Sub

    Private Sub frmOptions_MouseMove( _
        ByRef Button As Short, _
        ByRef Shift As Short, _
        ByRef X As Single, _
        ByRef Y As Single _
    )
        HandleMouseMove("")

    End Sub

    Private Sub chkBlindCopy_MouseMove(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles chkBlindCopy.MouseMove
        ' Same lookup by the control's own name; a control missing from m_helpTexts gets whatever
        ' YSUtil_GetHelpForControl returns for an unknown key.
        HandleMouseMove((chkBlindCopy.Name))

    End Sub


End Class
