' Stand-in for ElnetoShared's Support and CollectionsShared modules; the pages import them and use
' none of their members.
Public Module Support
End Module

Public Module CollectionsShared
End Module
