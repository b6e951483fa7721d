' Stand-in for the AutomaticUpdater control, which no package registry serves. It shows nothing
' and checks for nothing: there is no update service here.
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class AutomaticUpdater
    Inherits Control
    Implements ISupportInitialize

    Public Property ContainerForm As Form
    Public Property DaysBetweenChecks As Integer
    Public Property GUID As String
    Public Property WaitBeforeCheckSecs As Integer
    Public Property wyUpdateCommandline As String

    ''' <summary>Starts no check, as there is no update service to ask.</summary>
    Public Function ForceCheckForUpdate() As Boolean
        Return False
    End Function

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
