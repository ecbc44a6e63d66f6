<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Records what the page sends to its late-bound host.
''' </summary>
Public Class RecordingHost

    Public StatusChanges As Integer
    Public HotHelps As New List(Of String())

    Public Sub OnStatusChange()
        StatusChanges += 1
    End Sub

    Public Sub SetHotHelp(ByVal helpText As String, ByVal errorText As String)
        HotHelps.Add({helpText, errorText})
    End Sub

    Public ReadOnly Property LastError() As String
        Get
            Return HotHelps(HotHelps.Count - 1)(1)
        End Get
    End Property

End Class

''' <summary>
''' Opens UC1 as a host does, and acts on it as a person would.
''' </summary>
Public MustInherit Class PageTestBase
    Implements IDisposable

    Protected ReadOnly Host As New RecordingHost
    Protected DialogTitle As String
    Protected DialogText As String
    Private m_form As Form

    Protected Shared ReadOnly Property AppTitle() As String
        Get
            Return ElnetoShared.YSUtil_GetAppTitle()
        End Get
    End Property

    Protected Shared Sub ClearSettings()
        Try
            DeleteSetting(AppTitle, "AlwaysBCC")
        Catch ex As ArgumentException
            ' Nothing saved yet.
        End Try
    End Sub

    Protected Function OpenPage(Optional ByVal beforeLoad As Action(Of AlwaysBCCProp.UC1) = Nothing) As AlwaysBCCProp.UC1
        Dim page As New AlwaysBCCProp.UC1
        m_form = New Form With {.Width = 560, .Height = 480}
        page.SetHost(Host)
        If beforeLoad IsNot Nothing Then beforeLoad(page)
        m_form.Controls.Add(page)
        m_form.Show()
        Application.DoEvents()
        Return page
    End Function

    Protected Shared Function Find(Of T As Control)(ByVal page As Control, ByVal name As String) As T
        Return DirectCast(page.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Moves the real pointer onto the control, offset from its left edge, and lets the page see it.
    ''' </summary>
    Protected Shared Sub PointAt(ByVal target As Control, ByVal offset As Integer)
        Cursor.Position = target.PointToScreen(New Drawing.Point(offset, target.Height \ 2))
        For i As Integer = 1 To 10
            Threading.Thread.Sleep(10)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Answers the next modal dialog as a person would: types into its text box, if it has one,
    ''' and presses OK or Cancel. DialogTitle and DialogText then hold what it showed.
    ''' </summary>
    Protected Sub AnswerNextDialog(ByVal typed As String, ByVal accept As Boolean)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.Modal Then
                        timer.Stop()
                        DialogTitle = dialog.Text
                        ' Mono's message box draws its text itself and keeps it in this field.
                        DialogText = CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)?.GetValue(dialog))
                        For Each box As TextBox In dialog.Controls.OfType(Of TextBox)()
                            box.Text = typed
                        Next
                        If accept Then dialog.AcceptButton.PerformClick() Else dialog.CancelButton.PerformClick()
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_form?.Dispose()
    End Sub

End Class
