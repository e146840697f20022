' Five task states with implicit values from zero to four.
Namespace Tasks
Public Enum State
    Added
    Canceled
    Completed
    Saved
    Updated
End Enum
End Namespace
