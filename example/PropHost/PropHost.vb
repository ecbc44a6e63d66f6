''' <summary>
''' Example host: does what a host program does with the settings page, and no more.
''' </summary>
Public Class PropHost
    Inherits Form

    ''' <summary>
    ''' The settings page, driven only through its public members and the IModulePropAPI interface.
    ''' </summary>
    Private ReadOnly m_page As New AlwaysBCCProp.UC1
    Private ReadOnly m_status As New Label With {.Dock = DockStyle.Bottom, .Height = 36}
    ''' <summary>
    ''' Starts disabled because a freshly opened page is not Dirty; OnStatusChange enables it once
    ''' the page reports an edit.
    ''' </summary>
    Private WithEvents m_apply As New Button With {.Text = "Apply", .Enabled = False}
    Private WithEvents m_revert As New Button With {.Text = "Revert"}
    Private WithEvents m_moduleEnabled As New CheckBox With {.Text = "Module enabled", .Checked = True, .AutoSize = True}

    Public Sub New()
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}

        Text = "Always BCC settings"
        ClientSize = New Drawing.Size(520, 480)
        ' Set before the page joins the form, because the page already reports its first error to
        ' the host when it loads.
        m_page.SetHost(Me)
        buttons.Controls.AddRange({m_apply, m_revert, m_moduleEnabled})
        Controls.AddRange({m_page, buttons, m_status})
        ' Leaving the page clears its record of help already sent, so pointing at the same control
        ' again shows its help again.
        AddHandler m_page.MouseLeave, Sub() m_page.ResetHotHelp()
    End Sub

    ' Called late-bound by the page.
    Public Sub OnStatusChange()
        m_apply.Enabled = m_page.Dirty
    End Sub

    ' Called late-bound by the page.
    Public Sub SetHotHelp(ByVal helpText As String, ByVal errorText As String)
        ' Help text and the current error share the status label, one per line.
        m_status.Text = helpText & vbCrLf & errorText
    End Sub

    Private Sub m_apply_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_apply.Click
        m_page.Apply()
        ' Apply clears Dirty, so this call disables the Apply button again.
        OnStatusChange()
    End Sub

    Private Sub m_revert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles m_revert.Click
        ' Reloading the saved settings discards unsaved edits and clears Dirty.
        m_page.LoadValues()
        OnStatusChange()
    End Sub

    Private Sub m_moduleEnabled_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles m_moduleEnabled.CheckedChanged
        ' Enabled is write-only and reached through the interface; enabling a page that has no
        ' recipient shows a warning box.
        CType(m_page, ElnetoInterfaceEngine.IModulePropAPI).Enabled = m_moduleEnabled.Checked
    End Sub

    <STAThread>
    Public Shared Sub Main()
        Application.Run(New PropHost)
    End Sub

End Class
