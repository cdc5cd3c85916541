' Stand-in for Word's interop enum WdPaperSize (Microsoft.Office.Interop.Word), with Word's values,
' since rules store them.
Namespace Microsoft.Office.Interop.Word
    Public Enum WdPaperSize
        wdPaperLetter = 2
        wdPaperA4 = 7
    End Enum
End Namespace
