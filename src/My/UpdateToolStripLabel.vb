' Three labels, update, backup and status, valued zero to two.
Namespace My
Public Enum UpdateToolStripLabel
    Update
    Backup
    Status
End Enum
End Namespace
