' Distinct power-of-two flags for command-line options, combinable with Or.
Namespace My
    Public Enum CommandLine
        None = &H0
        Help = &H2
        IP = &H4
        Name = &H8
        Silent = &H10
        Invalid = &H20
    End Enum

End Namespace
