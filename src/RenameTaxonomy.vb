''' <summary>
''' Rename dialog class; this class body declares no members or handlers.
''' </summary>
Public Class RenameTaxonomy

End Class
