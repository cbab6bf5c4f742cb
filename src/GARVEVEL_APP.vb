' Holds the state a form keeps for its serial-port work, including the port itself, fixed byte
' buffers, data tables and file dialogs, and releases its designer components when disposed.
Imports System.IO.Ports
Imports System.Data.Odbc
Imports System.Security.Permissions
Partial Public Class GARVEVEL_APP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private WithEvents SerialPort1 As New SerialPort
    ''' <summary>
    ''' VB array bounds give the upper index, so each of these byte buffers holds 65 bytes, indices
    ''' 0 to 64.
    ''' </summary>
    Dim BufferIn(64) As Byte
    Dim BufferOut(64) As Byte
    Dim dt_ch3 As New DataTable
    Dim dt As New DataTable
    Dim saveFileDialog1 As New SaveFileDialog()
    Dim OpenFileDialog1 As New OpenFileDialog()

    Dim TempBuffer(64) As Byte
    ''' <summary>
    ''' Holds six strings, indices 0 to 5.
    ''' </summary>
    Dim CH(5) As String
    Dim StringSeparators As String() = {";"}

    Dim dt_T1 As New DataTable
    Dim dt_T2 As New DataTable
    Dim dt_T3 As New DataTable
    Dim dt_T4 As New DataTable
    Dim dt_T5 As New DataTable
    Dim dt_T6 As New DataTable
    Dim dt_T7 As New DataTable
    Dim dt_T8 As New DataTable

    Dim dt_T1_SUMMARY As New DataTable
    Dim dt_T2_SUMMARY As New DataTable
    Dim dt_T3_SUMMARY As New DataTable
    Dim dt_T4_SUMMARY As New DataTable
    Dim dt_T5_SUMMARY As New DataTable
    Dim dt_T6_SUMMARY As New DataTable
    Dim dt_T7_SUMMARY As New DataTable
    Dim dt_T8_SUMMARY As New DataTable

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components may be Nothing, and nothing is disposed when disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
