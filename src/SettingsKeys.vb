' Rows of the Settings table pair a key name with a text value. Numeric settings are therefore
' stored and read back as strings.
Imports System.ComponentModel.DataAnnotations

Public Class Setting
    <Key>
    Public Property Id As Integer

    <Required>
    Public Property Key As String

    <Required>
    Public Property Value As String
End Class

Enum SettingsKeys
    CurrentDbVersion
    DemoMode
    DbVersion
    CompanyName
    AdminUserName
    AdminPassword
    ImagesPath
    LanTimeout
    EulaAcceptDate

    Level1Name
    Level2Name
    Level3Name
    Level4Name
End Enum
