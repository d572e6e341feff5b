Imports Microsoft.VisualBasic
Imports System.Data.odbc
Imports System.Windows.Forms.Application
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class editTroubleForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents exitButton As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents abstractCombo As System.Windows.Forms.ComboBox
    Friend WithEvents viewButton As System.Windows.Forms.Button
    Friend WithEvents viewValidButton As System.Windows.Forms.Button
    Friend WithEvents loadCurrentButton As System.Windows.Forms.Button
    Friend WithEvents removeButton As System.Windows.Forms.Button
    Friend WithEvents clearButton As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents abstractCheck As System.Windows.Forms.CheckBox
    Friend WithEvents validFilesT As System.Windows.Forms.ListBox
    Friend WithEvents ClassifierCheck As System.Windows.Forms.CheckBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents viewIFACButton As System.Windows.Forms.Button
    Friend WithEvents clearIFButton As System.Windows.Forms.Button
    Friend WithEvents invalidList As System.Windows.Forms.ListBox
    Friend WithEvents validFilesS As System.Windows.Forms.ListBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents viewVSButton As System.Windows.Forms.Button
    Friend WithEvents viewVSACButton As System.Windows.Forms.Button
    Friend WithEvents clearVSButton As System.Windows.Forms.Button
    Friend WithEvents retrieveVSButton As System.Windows.Forms.Button
    Friend WithEvents browseTButton As System.Windows.Forms.Button
    Friend WithEvents removeVSButton As System.Windows.Forms.Button
    Friend WithEvents numIFButton As System.Windows.Forms.Button
    Friend WithEvents findInvalidButton2 As System.Windows.Forms.Button
    Friend WithEvents copyButton As System.Windows.Forms.Button
    Friend WithEvents manyCombo As System.Windows.Forms.ComboBox
    Friend WithEvents numVSButton As System.Windows.Forms.Button
    Friend WithEvents removeIFButton As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents findVFButton4 As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents availableFileList As System.Windows.Forms.ListBox
    Friend WithEvents getVFButton2 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents pwText As System.Windows.Forms.TextBox
    Friend WithEvents proceedButton As System.Windows.Forms.Button
    Friend WithEvents invalidFiles As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents numIVButton As System.Windows.Forms.Button
    Friend WithEvents findInValidButton As System.Windows.Forms.Button
    Friend WithEvents viewInValidButton As System.Windows.Forms.Button
    Friend WithEvents deleteInValidButton As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents viewReplaceButton As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents CopyTabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents sortInvalidButton As System.Windows.Forms.Button
    Friend WithEvents sortVFButton As System.Windows.Forms.Button
    Friend WithEvents sort3Button As System.Windows.Forms.Button
    Friend WithEvents sort4Button As System.Windows.Forms.Button
    Friend WithEvents numVTButton As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents removeTCheck As System.Windows.Forms.CheckBox
    Friend WithEvents removeSCheck As System.Windows.Forms.CheckBox
    Friend WithEvents sort3bButton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ixnonorDirText As System.Windows.Forms.TextBox
    Friend WithEvents invalidOptionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents invalidOptionCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents updateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents browseSButton As System.Windows.Forms.Button
    Friend WithEvents cancelButton2 As System.Windows.Forms.Button
    Friend WithEvents cancelButton1 As System.Windows.Forms.Button
    Friend WithEvents maxCombo3 As System.Windows.Forms.ComboBox
    Friend WithEvents cancelButton3 As System.Windows.Forms.Button
    Friend WithEvents cancelButton4 As System.Windows.Forms.Button
    Friend WithEvents maxCombo2 As System.Windows.Forms.ComboBox
    Friend WithEvents maxCombo1 As System.Windows.Forms.ComboBox
    Friend WithEvents maxCombo4 As System.Windows.Forms.ComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents messageLabel As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label

End Class
