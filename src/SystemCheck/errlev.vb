' Groups integer limits as enum members, each plain limit below its Warning counterpart, plus
' winbuild.
Imports System.Management
Imports Microsoft.Win32

Namespace SystemCheck

    Friend Enum errlev
        diskfree = 75
        disksize = 125
        memorysize = 7500
        diskfreeWarning = 100
        disksizeWarning = 150
        memorysizeWarning = 13500
        winbuild = 18363
    End Enum

End Namespace
