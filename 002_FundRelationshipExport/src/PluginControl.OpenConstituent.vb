Option Explicit On
Imports Eltelix.PIA.RE7

Partial Class PluginControl

    ''' <summary>
    ''' Opens the constituent with this system id in the host's constituent form, modally, and
    ''' closes the form and the record down when the user closes it.
    ''' </summary>
    Private Sub OpenConstituent(ByVal iREId As Integer)
        If Not (RESessionContext Is Nothing) Then
            Dim objRecord As New WELSANOR.CRecord
            Dim objForm As New WELSANOR.CConstituentForm

            Try
                objRecord.Init(RESessionContext)
                objRecord.Load(iREId)
                objForm.Init(RESessionContext)
                objForm.CRecord = objRecord
                objForm.ShowForm(True)
            Finally
                objForm.CloseDown()
                objRecord.CloseDown()
            End Try
        End If
    End Sub

End Class
