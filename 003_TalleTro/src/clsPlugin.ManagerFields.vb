''' <summary>
''' What the manager keeps for a command beside the engine's fields: its icons in the library
''' (small and large, and those of its category) and whether the flow commands' plugin lists
''' (IfThenElse, DoWhile, ...) offer it.
''' </summary>
Partial Friend Class clsPlugin
    Public IconSmall As System.Drawing.Image
    Public IconLarge As System.Drawing.Image
    Public CatIconSmall As System.Drawing.Image
    Public CatIconLarge As System.Drawing.Image
    Public IncludeSetup As Boolean = True
End Class
