' Holds one parsed reading; values missing from the printout stay 0 or empty, and the raw text is
' kept.
Imports System.IO.Ports

Public Class NedvessegEredmeny
    Public Property NovenyNev As String = ""
    Public Property Nedvesseg As Double = 0
    Public Property Hektolitersuly As Double = 0
    Public Property Homerseklet As Double = 0
    Public Property MeroEszkozTipus As String = ""

    Public Property NyersSzoveg As String = ""
End Class
