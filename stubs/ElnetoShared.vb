' Stand-in for the maker's ElnetoShared library: the YSUtil_ helpers that UC1 calls. Language strings
' come from Language.ini beside the program, one [section] of key=value lines per module.
Public Module ElnetoShared

    Public Sub YSUtil_LoadLanguageStrings(ByRef strings As Dictionary(Of String, String), ByVal section As String)

        Dim inSection As Boolean = False

        strings = New Dictionary(Of String, String)
        For Each line As String In File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Language.ini"))
            Dim equalsAt As Integer = line.IndexOf("=")
            If line.StartsWith("[") Then
                inSection = (line.Trim() = "[" & section & "]")
            ElseIf inSection And equalsAt >= 0 Then
                ' The value keeps its spaces, since callers join strings around other words.
                strings(line.Substring(0, equalsAt).Trim()) = line.Substring(equalsAt + 1)
            End If
        Next

    End Sub

    ''' <summary>
    ''' The text stored under key, or "" when there is none or nothing is loaded yet.
    ''' </summary>
    Public Function YSUtil_GetHelpForControl(ByVal strings As Dictionary(Of String, String), ByVal key As String) As String

        Dim text As String = Nothing

        If strings Is Nothing OrElse Not strings.TryGetValue(key, text) Then text = ""
        Return text

    End Function

    ''' <summary>
    ''' Gives the control and all its children the theme's back colour; text boxes keep theirs.
    ''' </summary>
    Public Sub YSUtil_SetTheme(ByVal theControl As Control)

        If Not TypeOf theControl Is TextBoxBase Then theControl.BackColor = Color.FromArgb(234, 241, 250)
        For Each child As Control In theControl.Controls
            YSUtil_SetTheme(child)
        Next

    End Sub

    ''' <summary>
    ''' The title that settings are saved under: the hosting program's product name.
    ''' </summary>
    Public Function YSUtil_GetAppTitle() As String

        Return Application.ProductName

    End Function

    Public Function YSUtil_MsgBox(ByVal prompt As String, ByVal buttons As MsgBoxStyle, ByVal title As String) As MsgBoxResult

        Return MsgBox(prompt, buttons, title)

    End Function

End Module
