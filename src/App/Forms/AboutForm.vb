' About dialog that fills a version label at load and offers two clickable labels that close the
' dialog and hand a decoded target to the operating system. GetVersion supplies the version text,
' and OpenLink is shared by both link handlers.
Imports System.Reflection

Namespace App.Forms
Friend Class AboutForm

#Region "ui"
    Private Sub ButOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButOK.Click
        Me.Close()
    End Sub

    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.LabVersion.Text = Strings.DecodeBase64Text("VgBlAHIAcwBpAG8AbgAgAA==") & GetVersion()
    End Sub

    Private Sub LabWeb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabWeb.Click
        ' The dialog closes first, so it is gone whether or not the target then opens.
        Me.Close()
        OpenLink(Strings.DecodeBase64Text("aAB0AHQAcAA6AC8ALwB3AHcAdwAuAHMAbwBmAHQALQBnAHIAbwB1AHAALgBpAHQALwBuAGUAdAA="))
    End Sub

    Private Sub LabMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabMail.Click
        Me.Close()
        OpenLink(Strings.DecodeBase64Text("bQBhAGkAbAB0AG8AOgBpAG4AZgBvAEAAcwBvAGYAdAAtAGcAcgBvAHUAcAAuAGkAdA=="))
    End Sub
#End Region

#Region "ovrd"
    Private Sub OpenLink(ByVal target As String)
        Dim proc As Process = Nothing
        ' Any exception while starting is caught and ignored, so a target with no handler simply
        ' opens nothing.
        Try
            proc = New Process
            proc.StartInfo.FileName = target
            proc.StartInfo.WindowStyle = ProcessWindowStyle.Maximized
            proc.Start()
        Catch
        Finally
            If Not proc Is Nothing Then
                ' Close and Dispose release this object's handle on the started process; they do
                ' not end that process.
                proc.Close()
                proc.Dispose()
                proc = Nothing
            End If
        End Try
    End Sub
#End Region

    Private Function GetVersion() As String
        Dim asm As Assembly = Assembly.GetExecutingAssembly()
        Dim attr As Attribute = Nothing

        Try
            GetVersion = Strings.DecodeBase64Text("")
            ' Only attributes declared directly on the executing assembly are scanned; the first
            ' file-version attribute found wins, otherwise the value set above is returned.
            For Each attr In asm.GetCustomAttributes(False)
                If TypeOf attr Is AssemblyFileVersionAttribute Then
                    GetVersion = CType(attr, AssemblyFileVersionAttribute).Version
                    Exit For
                End If
            Next
        Catch
            GetVersion = Strings.DecodeBase64Text("")
        Finally
            If Not attr Is Nothing Then
                attr = Nothing
            End If
        End Try
    End Function

End Class
End Namespace
