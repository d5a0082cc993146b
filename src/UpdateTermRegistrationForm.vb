Imports System.IO
Imports App

''' <summary>
''' Activation: shows this machine's code, takes an activation key, writes it as the first line of CS.ris
''' and checks it with the licence check. A refused key leaves CS.ris as it was.
''' </summary>
Public Class UpdateTermRegistrationForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents MachineCodeTextBox As New TextBox With {.Location = New Point(120, 15), .Width = 380, .ReadOnly = True}
    Friend WithEvents KeyTextBox As New TextBox With {.Location = New Point(120, 45), .Width = 380}
    Friend WithEvents ActivateButton As New Button With {.Location = New Point(120, 80), .Text = "Activate"}

    Public Sub New()
        Me.Text = "Activation"
        Me.ClientSize = New Size(515, 120)
        Me.Controls.Add(New Label With {.Text = "Machine code", .Location = New Point(12, 18), .AutoSize = True})
        Me.Controls.Add(New Label With {.Text = "Activation key", .Location = New Point(12, 48), .AutoSize = True})
        Me.Controls.AddRange({MachineCodeTextBox, KeyTextBox, ActivateButton})
    End Sub

    Private Sub UpdateTermRegistrationForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call New SecurityManager().IsRegisteredApplication()
        MachineCodeTextBox.Text = Database.Answer
    End Sub

    Private Sub ActivateButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ActivateButton.Click
        Dim key As String = KeyTextBox.Text.Trim
        ' The licence check reads six groups of four from a key of at least 29 characters.
        If key.Length < 29 Then
            MsgBox("The activation key is too short", MsgBoxStyle.Exclamation, Database.DialogTitle)
            Exit Sub
        End If
        Dim activationFile As String = System.Windows.Forms.Application.StartupPath & "\CS.ris"
        Dim previous As String = If(File.Exists(activationFile), File.ReadAllText(activationFile), "")
        File.WriteAllText(activationFile, key & Environment.NewLine)
        If New SecurityManager().IsRegisteredApplication() Then
            MsgBox("The program is activated", MsgBoxStyle.Information, Database.DialogTitle)
        Else
            File.WriteAllText(activationFile, previous)
            MsgBox("This activation key is not valid for this machine", MsgBoxStyle.Exclamation, Database.DialogTitle)
        End If
    End Sub
End Class
