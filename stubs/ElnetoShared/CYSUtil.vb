' Stand-in for the add-in host's shared utilities (ElnetoShared.CYSUtil): message boxes, settings
' names, the app data folder, language strings, paths and file names.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Module CYSUtil

    ''' <summary>Windows' characters that a file name may not hold.</summary>
    Private ReadOnly InvalidFileNameChars As Char() = "\/:*?""<>|".ToCharArray()

    ''' <summary>Shows an information box; the buttons argument is ignored, the box always has OK.</summary>
    Public Function YSUtil_MsgBox(prompt As String, Optional buttons As MsgBoxResult = MsgBoxResult.Ok, Optional title As String = "") As MsgBoxResult
        Return MsgBox(prompt, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, title)
    End Function

    ''' <summary>The host's theme; the stand-in host has none, so the designed look stays.</summary>
    Public Sub YSUtil_SetTheme(control As Control)
    End Sub

    ''' <summary>The application name under which every setting is kept.</summary>
    Public Function YSUtil_GetAppTitle() As String
        Return "ElnetoSoftware"
    End Function

    ''' <summary>The user's data folder for the add-in, created when missing, with a trailing separator.</summary>
    Public Function YSUtil_GetAppDataFolder(Optional roaming As Boolean = False) As String
        Dim folder = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), YSUtil_GetAppTitle())
        Directory.CreateDirectory(folder)
        Return folder & Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Fills langStrings with the numbered texts of a module, read from "&lt;moduleName&gt;.lang" in the
    ''' program's folder: one "number=text" per line.
    ''' </summary>
    Public Sub YSUtil_LoadLanguageStrings(ByRef langStrings As Dictionary(Of String, String), moduleName As String)
        langStrings = New Dictionary(Of String, String)
        Dim file = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, moduleName & ".lang")
        If Not System.IO.File.Exists(file) Then Return
        For Each line In System.IO.File.ReadAllLines(file)
            Dim at = line.IndexOf("="c)
            If at > 0 Then langStrings(line.Substring(0, at).Trim()) = line.Substring(at + 1)
        Next
    End Sub

    ''' <summary>The text numbered key, or "" when there is none.</summary>
    Public Function YSUtil_GetHelpForControl(langStrings As Dictionary(Of String, String), key As String) As String
        Dim text As String = Nothing
        If langStrings IsNot Nothing AndAlso langStrings.TryGetValue(key, text) Then Return text
        Return ""
    End Function

    ''' <summary>The folder with exactly one trailing separator; "" stays "".</summary>
    Public Function YSUtil_FixPath(folder As String) As String
        If String.IsNullOrEmpty(folder) Then Return ""
        Return folder.TrimEnd("\"c, "/"c) & Path.DirectorySeparatorChar
    End Function

    ''' <summary>The name without the characters Windows forbids in file names.</summary>
    Public Function YSUtil_MakeValidFileName(name As String) As String
        Return New String(If(name, "").Where(Function(c) Not Char.IsControl(c) AndAlso Array.IndexOf(InvalidFileNameChars, c) < 0).ToArray())
    End Function

    ''' <summary>Asks for a folder, starting in startFolder; "" when cancelled.</summary>
    Public Function YSUtil_ChooseFolder_Display(hWnd As Integer, prompt As String, showNewFolderButton As Boolean, startFolder As String) As String
        Using dialog As New FolderBrowserDialog()
            dialog.Description = prompt
            dialog.ShowNewFolderButton = showNewFolderButton
            If Not String.IsNullOrEmpty(startFolder) AndAlso Directory.Exists(startFolder) Then dialog.SelectedPath = startFolder
            Return If(dialog.ShowDialog() = DialogResult.OK, dialog.SelectedPath, "")
        End Using
    End Function

    Public Sub YSUtil_CenterForm(form As Form)
        Dim area = Screen.FromControl(form).WorkingArea
        form.StartPosition = FormStartPosition.Manual
        form.Location = New Drawing.Point(area.Left + (area.Width - form.Width) \ 2, area.Top + (area.Height - form.Height) \ 2)
    End Sub

    ''' <summary>Releases a COM object; anything else is left alone.</summary>
    Public Sub YSUtil_DestroyComObject(obj As Object)
        If obj IsNot Nothing AndAlso Marshal.IsComObject(obj) Then Marshal.ReleaseComObject(obj)
    End Sub

    ''' <summary>A new empty temporary file in the temp folder: the prefix, a random part and ".tmp".</summary>
    Public Function YSUtil_GetTempFileName(prefix As String) As String
        Dim file = Path.Combine(Path.GetTempPath(), prefix & Guid.NewGuid().ToString("N") & ".tmp")
        System.IO.File.WriteAllBytes(file, New Byte() {})
        Return file
    End Function

    ''' <summary>Deletes a folder and all it holds; a missing folder is no error.</summary>
    Public Sub YSUtil_RecursiveDeleteFolder(folder As String, prompt As Boolean)
        If Directory.Exists(folder) Then Directory.Delete(folder, True)
    End Sub

    ''' <summary>The Outlook type of an item, e.g. "MailItem".</summary>
    Public Function OutlookTypeName(item As Object) As String
        Return TypeName(item)
    End Function

End Module
