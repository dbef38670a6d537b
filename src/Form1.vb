Option Strict Off
Option Explicit On

Imports System
Imports System.IO
Imports System.Management
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Threading
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Variables"

    'Priority EZ DROP-OFF CREDIT CARD DATA

    ''' <summary>
    ''' This stays Nothing until a Stopwatch is created. Calling Start, Stop or Elapsed on it before
    ''' then throws NullReferenceException.
    ''' </summary>
    Private ___SW As System.Diagnostics.Stopwatch
    ''' <summary>
    ''' TimeSpan is a value type, so this starts as TimeSpan.Zero and is never Nothing.
    ''' </summary>
    Private elapsed As TimeSpan

    '---------------------------------------------------------
    'COMMON INI FILE VARIABLES
    '---------------------------------------------------------


    Dim _PAN As String          'instead of allocating text boxes
    Dim _ID As String          'instead of allocating text boxes
    Dim _CVV2 As String          'instead of allocating text boxes
    Dim _MM As String          'instead of allocating text boxes
    Dim _YYYY As String          'instead of allocating text boxes
    Dim _CardExpiry As String          'instead of allocating text boxes
    Dim _ApprovalCode As String          'instead of allocating text boxes
    Dim _Sum As String          'instead of allocating text boxes
    Dim _Tashlumim As String          'instead of allocating text boxes
    Dim _Zikuy As String          'instead of allocating text boxes
    Dim _PrivRef As String
    Dim _Currency As String
    Dim _CurrencyISO As String
    Dim _CreditType As String

    'EMV Terminals

#End Region

#Region " Windows Form Designer generated code "

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents btn_Bridanex As System.Windows.Forms.Button
#End Region

End Class
