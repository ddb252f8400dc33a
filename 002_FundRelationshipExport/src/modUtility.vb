' Holds the shared session context, which OnInit assigns only while it is unset.
Option Strict On
Option Explicit On

Imports Eltelix.PIA.RE7.BBInterfaces

Module modUtility
    Public RESessionContext As IBBSessionContext
End Module
