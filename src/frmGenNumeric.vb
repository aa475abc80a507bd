' Numeric-range prompt whose caption comes from the shared sSelectionOnText. On OK it runs a chain
' of checks in a fixed order and stops at the first failure with a message box. Only when every
' check passes does it set bItemsSelected, store the From and To text joined by C in sSubSelect at
' row sSelectionOn, and close.
#Region " Imports "

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports Microsoft.Office.Interop
Imports System
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Threading.Thread

#End Region

#Region " GENERAL NUMERIC "

Public Class frmGenNumeric

#Region " GENERAL NUMERIC PROCEDURES "

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' The blank checks come first, so the IsNumeric and Val steps below never see empty text.
        If txtFrom.Text = "" Then
            MessageBox.Show("From Value cannot be Null", "Required", MessageBoxButtons.OK)
        Else
            If txtTo.Text = "" Then
                MessageBox.Show("To Value cannot be Null", "Required", MessageBoxButtons.OK)
            Else
                ' Both numeric checks come before any Val call, because Val reads only a leading
                ' number and turns non-numeric text into 0 without raising an error.
                If Not IsNumeric(txtFrom.Text) Then
                    MessageBox.Show("From Value must be Numeric", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Else
                    If Not IsNumeric(txtTo.Text) Then
                        MessageBox.Show("To Value must be Numeric", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else
                        ' Example: From 10 and To 5 stop here, while equal values pass and give a
                        ' one-value range.
                        If Val(txtTo.Text) < Val(txtFrom.Text) Then
                            MessageBox.Show("To Value must be greater than From Value", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            ' From must lie between 1 and 9999. The value 9999 itself passes,
                            ' because only values above it are rejected.
                            If Val(txtFrom.Text) < 1 Then
                                MessageBox.Show("From Value must be greater than 0", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Else
                                If Val(txtFrom.Text) > 9999 Then
                                    MessageBox.Show("From Value must be less than 9999", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                Else
                                    If Val((txtTo.Text < 1)) Then
                                        MessageBox.Show("To Value must be greater than 0", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                    Else
                                        If Val((txtTo.Text > 9999)) Then
                                            MessageBox.Show("To Value must be less than 9999", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                                        Else
                                            bItemsSelected = True
                                            ' The raw text is stored, not the Val result, so From
                                            ' 10 and To 20 are saved as 10, then C, then 20
                                            ' concatenated.
                                            sSubSelect(sSelectionOn, 1) = txtFrom.Text & C & txtTo.Text
                                            Close()
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region " GENERAL NUMERIC EVENTS "

#Region " FORM EVENTS "

    ''' <summary>
    ''' The caption is read from the shared sSelectionOnText when the form loads.
    ''' </summary>
    Private Sub frmGenNumeric_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = sSelectionOnText
    End Sub

#End Region

#End Region

End Class
#End Region
