''' <summary>
''' Field positions in the data of an IfThenElse command (fields split on MASTER_SEP_5, as
''' frmCommandIfThenElse writes them): the THEN workflow, the ELSE workflow, and the field count.
''' </summary>
Friend Enum enumIfThenElse
    CommandOne = 4
    CommandElse = 10
    TOTAL = 18
End Enum
