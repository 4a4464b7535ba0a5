' Finds the per-user settings file and copies earlier settings into it only when that file is
' missing. It also captures every setting as a name-ordered dictionary, and an empty path marks
' failure.
Imports System.Configuration

Friend Module SettingsUpgradeHelper

    Public Function UserConfigPath() As String
        Try
            Return ConfigurationManager.OpenExeConfiguration(ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath
        Catch ex As Exception
            Return ""
        End Try
    End Function

    Public Function SettingsSnapshot() As Dictionary(Of String, Object)
        Dim lResult As New Dictionary(Of String, Object)()
        Try
            Dim lNames As New List(Of String)()
            For Each lProp As SettingsProperty In My.Settings.Properties
                lNames.Add(lProp.Name)
            Next
            ' Ordinal sorting fixes the order in which keys are added, whatever the culture.
            lNames.Sort(StringComparer.Ordinal)
            For Each lName As String In lNames
                lResult(lName) = My.Settings(lName)
            Next
        Catch ex As Exception
            ' Values read before the failure stay alongside this error entry.
            lResult("error") = ex.Message
        End Try
        Return lResult
    End Function

    Public Sub UpgradeIfNeeded()
        Try
            Dim lPath As String = UserConfigPath()
            If lPath = "" Then Exit Sub
            If System.IO.File.Exists(lPath) Then Exit Sub
            My.Settings.Upgrade()
            ' Saving creates the file, so later calls exit at the existence check.
            My.Settings.Save()
        Catch ex As Exception
        End Try
    End Sub

End Module
