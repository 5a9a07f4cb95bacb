' Stand-in for the Krypton Workspace enumerations: names only, they change no layout here.

<Flags()>
Public Enum CompactFlags
    None = 0
    RemoveEmptyCells = 1
    RemoveEmptySequences = 2
    PromoteLeafs = 4
End Enum
