' Filters user typing in two settings text boxes as it happens: the IP address box keeps digits
' and dots, the LAN port box keeps only digits. Each rejected character beeps, the filtered text
' is written back, and any edit enables the Apply button.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Partial Friend Class frmStart
    Inherits System.Windows.Forms.Form

    Private Sub txtIPAddress_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIPAddress.TextChanged
        Dim c As Char
        Dim NumberString As String
        Dim i As Integer

        NumberString = ""
        For Each c In txtIPAddress.Text.ToString.ToCharArray
            ' Dots pass anywhere and in any number, so "1..2" is kept. "192.16a8" becomes
            ' "192.168" with one beep.
            If Char.IsDigit(c) Or c = "." Then
                NumberString = NumberString & c
            Else
                Beep()
            End If
        Next c
        txtIPAddress.Text = NumberString
        cmdApply.Enabled = True
    End Sub

    Private Sub txtLANPort_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLANPort.TextChanged
        Dim c As Char
        Dim NumberString As String
        Dim i As Integer

        NumberString = ""
        For Each c In txtLANPort.Text.ToString.ToCharArray
            ' No range check is made, so "99999" is kept.
            If Char.IsDigit(c) Then
                NumberString = NumberString & c
            Else
                Beep()
            End If
        Next c
        txtLANPort.Text = NumberString
        cmdApply.Enabled = True
    End Sub

    Private Structure PIC_ICON_INFO
        Public ResPicLoaded As String
        Public Enabled_Renamed As Boolean
    End Structure

End Class
