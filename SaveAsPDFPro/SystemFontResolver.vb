Imports System.IO
Imports PdfSharp.Fonts

''' <summary>
''' Gives PDFsharp the machine's TrueType fonts: the files in the Windows fonts folder, the user's and
''' the system's font folders. A family is found by its file name ("DejaVuSans-Bold.ttf" is DejaVu Sans,
''' bold); a family the machine lacks is written in the first of the fallback families it has.
''' </summary>
Friend Class SystemFontResolver
    Implements IFontResolver

    ''' <summary>Families tried, in order, when the wanted one is missing.</summary>
    Private Shared ReadOnly FallbackFamilies As String() = {"arial", "liberationsans", "dejavusans", "notosans", "freesans"}

    ''' <summary>File names of the faces by family (lower case, no spaces) and style: 0 regular, 1 bold, 2 italic, 3 both.</summary>
    Private ReadOnly m_faces As New Dictionary(Of String, String())

    Public Sub New()
        Dim folders As New List(Of String) From {
            Environment.GetFolderPath(Environment.SpecialFolder.Fonts),
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".fonts"),
            Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), ".local/share/fonts"),
            "/usr/share/fonts", "/usr/local/share/fonts"}
        For Each folder In folders.Where(Function(f) f <> "" AndAlso Directory.Exists(f))
            For Each file In Directory.GetFiles(folder, "*.ttf", SearchOption.AllDirectories)
                AddFace(file)
            Next
        Next
    End Sub

    Private Sub AddFace(file As String)
        Dim name = Path.GetFileNameWithoutExtension(file).ToLowerInvariant()
        Dim family = name
        Dim styleName = "regular"
        Dim dash = name.LastIndexOf("-"c)
        If dash > 0 Then
            family = name.Substring(0, dash)
            styleName = name.Substring(dash + 1)
        End If
        Dim style As Integer
        Select Case styleName
            Case "regular", "book", "roman" : style = 0
            Case "bold" : style = 1
            Case "italic", "oblique" : style = 2
            Case "bolditalic", "boldoblique" : style = 3
            Case Else : Return
        End Select
        family = family.Replace(" ", "")
        If Not m_faces.ContainsKey(family) Then m_faces(family) = New String(3) {}
        If m_faces(family)(style) Is Nothing Then m_faces(family)(style) = file
    End Sub

    Public Function ResolveTypeface(familyName As String, bold As Boolean, italic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim key = If(familyName, "").Replace(" ", "").ToLowerInvariant()
        Dim faces As String() = Nothing
        If Not m_faces.TryGetValue(key, faces) OrElse faces(0) Is Nothing Then
            For Each fallback In FallbackFamilies
                If m_faces.TryGetValue(fallback, faces) AndAlso faces(0) IsNot Nothing Then Exit For
                faces = Nothing
            Next
            If faces Is Nothing Then faces = m_faces.Values.FirstOrDefault(Function(f) f(0) IsNot Nothing)
            If faces Is Nothing Then Return Nothing
        End If
        Dim wanted = If(bold, 1, 0) + If(italic, 2, 0)
        If faces(wanted) IsNot Nothing Then Return New FontResolverInfo(faces(wanted))
        ' A missing bold or italic face is simulated from the nearest face there is.
        If italic AndAlso bold AndAlso faces(1) IsNot Nothing Then Return New FontResolverInfo(faces(1), False, True)
        If italic AndAlso bold AndAlso faces(2) IsNot Nothing Then Return New FontResolverInfo(faces(2), True, False)
        Return New FontResolverInfo(faces(0), bold, italic)
    End Function

    ''' <summary>The font file of a face that ResolveTypeface named.</summary>
    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(faceName)
    End Function
End Class
