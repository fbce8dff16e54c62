' Holds shared admin command byte sequences, each built from ASCII character codes.
Imports System

Partial Module WKGlobals
    Public AdminHostClose() As Byte = {Asc("~"), Asc("`"), Asc("$")}
    Public AdminTerminalMode() As Byte = {Asc("`"), Asc("V"), Asc("0")}
    Public AdminPowerDown() As Byte = {Asc("`"), Asc("K")}
End Module
