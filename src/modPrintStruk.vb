' Keeps one font family name as a field private to this module.
Imports System.Drawing.Printing

Module modPrintStruk

    Private m_strFont As String = "Lucida Console"

End Module
