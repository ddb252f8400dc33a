Option Strict On
Option Explicit On

Partial Public Class PluginClass
    ''' <summary>
    ''' The text PluginDescription hands to the host.
    ''' </summary>
    Private _pluginDescription As String = "Runs a query, loads each row's constituent and exports the chosen fields, addresses and phones to a .csv or .txt file."
End Class
