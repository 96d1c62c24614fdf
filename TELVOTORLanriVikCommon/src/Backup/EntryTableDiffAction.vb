' Four named outcomes for one entry in a table comparison; Same means unchanged.
Namespace Backup
Public Enum EntryTableDiffAction
    Insert
    Update
    Delete
    Same
End Enum
End Namespace
