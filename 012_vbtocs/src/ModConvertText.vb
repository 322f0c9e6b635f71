Public Module ModConvertText

    ''' <summary>
    ''' Converts VB text (a line, or the text of a .vb file) to C# at the given language level.
    ''' With a project, the text is taken in that project's context (its references, imports and
    ''' root namespace).
    ''' </summary>
    Public Function ConvertText(ByVal text As String, ByVal langLevel As VisualStudioVersionEnum, Optional ByVal project As VBProjectFile = Nothing) As String
        Try
            If text Is Nothing Then Return ""
            Dim lines() As String = Split(text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf), vbLf)
            Dim script As New VBScriptProject(lines)
            ' VS2003 ... VS2017 name the same versions; Undetermined keeps the newest.
            Dim v As VisualStudioVersions
            If VBProjectFile.VersionFromString(langLevel.ToString().Replace("VS", ""), v) Then script.VisualStudioVersion = v
            If project IsNot Nothing Then
                script.RootNamespace = project.RootNamespace
                script.ImportDefinitions = project.ImportDefinitions
                script.References = project.References
                script.OptionStrict = project.OptionStrict
                script.OptionExplicit = project.OptionExplicit
            End If
            script.DoConversion()
            Return script.ConvertedText()
        Catch ex As Exception
            HandleException(ex)
            Return ""
        End Try
    End Function

End Module
