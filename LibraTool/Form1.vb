Imports System.IO.Ports
Imports System.Management
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.Threading
Imports System.Data
Imports System.Web
Imports Emgu.CV
Imports Emgu.CV.UI
Imports Emgu.CV.Structure
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports Guna.UI2.WinForms
Imports LibraTool.Form1
Imports System.ComponentModel
Imports Microsoft.Reporting.WinForms
Imports System.Net.Http

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public and an Integer, so any code holding the form can read or set it, and it reads 0 until
    ''' something assigns it.
    ''' </summary>
    Public CurrentMerenjeId As Integer
    ''' <summary>
    ''' Stays Nothing until assigned, so reading its rows before that throws a
    ''' NullReferenceException.
    ''' </summary>
    Private artikli As DataTable
    ''' <summary>
    ''' At class level, Dim makes these three fields Private, and the one As TabPage types all
    ''' three, each starting as Nothing.
    ''' </summary>
    Dim tabPrint0, tabPrint1, tabPrint2 As TabPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods declared with Handles on these fields receive the controls' events,
    ''' and assigning a new control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents ToAnalitika As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents rbLager As Guna.UI2.WinForms.Guna2RadioButton
    Friend WithEvents tbNapomena As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents ImagePrint As TabPage
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PrintDialog2 As PrintDialog
    Friend WithEvents RVImageList As ReportViewer
    Friend WithEvents exitButton As Guna.UI2.WinForms.Guna2ImageButton
    Friend WithEvents windowStateButton As Guna.UI2.WinForms.Guna2ImageButton
    Friend WithEvents minimizeButton As Guna.UI2.WinForms.Guna2ImageButton
    Friend WithEvents settingsButton As Guna.UI2.WinForms.Guna2ImageButton

    Friend WithEvents Guna2Button2 As Guna.UI2.WinForms.Guna2Button
    Friend WithEvents Guna2NumericUpDown1 As Guna.UI2.WinForms.Guna2NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents labelVersion As Label
    ''' <summary>
    ''' A Windows Forms timer raises Tick on the UI thread, so its handlers can touch the form's
    ''' controls directly.
    ''' </summary>
    Friend WithEvents TimerVaga As System.Windows.Forms.Timer

    Friend WithEvents rbKupovina As Guna.UI2.WinForms.Guna2RadioButton
    Friend WithEvents rbUsluzno As Guna.UI2.WinForms.Guna2RadioButton
    Friend WithEvents Label23 As Label
    Friend WithEvents txtParnterPIB As Guna.UI2.WinForms.Guna2TextBox
    Friend WithEvents Otpremnica As TabPage
    Friend WithEvents RVOtpremnica As ReportViewer
End Class
