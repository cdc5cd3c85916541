' Stand-in for HookLibrary's KeyStroke, a hot key; UC1 only declares a field of this type.
Public Class KeyStroke
End Class
