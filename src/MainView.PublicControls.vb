' Declares public controls of the MainView form, each WithEvents so methods of the class can
' handle their events with Handles clauses.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.OleDb
Imports System.io
Imports System.Globalization.DateTimeFormatInfo
Imports Microsoft.Win32

Partial Public Class MainView
    Inherits System.Windows.Forms.Form
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Public WithEvents TreeView_Agencies As System.Windows.Forms.TreeView
    Public WithEvents ComboBox_SortAgencies As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Being Public, these profile fields can be read or set from outside the form.
    ''' </summary>
    Public WithEvents TextBox_ProfilePassword As System.Windows.Forms.TextBox
    Public WithEvents CheckBox_ProfileSavePassword As System.Windows.Forms.CheckBox
    Public WithEvents TextBox_ProfileLogin As System.Windows.Forms.TextBox
End Class
