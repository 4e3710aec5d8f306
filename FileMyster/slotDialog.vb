' Designer-managed half of a Windows Forms dialog class, declaring its controls as WithEvents
' fields, two public integer fields, a constructor that calls InitializeComponent, and a Dispose
' override that frees the component container before the base form.
Imports System.io

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class slotDialog
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these fields receive their events, and
    ''' assigning a new control to a field moves those handlers to it.
    ''' </summary>
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents srcAuthUsername As System.Windows.Forms.TextBox
    Friend WithEvents authPasswordLb As System.Windows.Forms.Label
    Friend WithEvents srcAuthPassword As System.Windows.Forms.TextBox
    Friend WithEvents authUsernameLb As System.Windows.Forms.Label
    Friend WithEvents dstAuthGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents dstAuthPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents dstAuthUsername As System.Windows.Forms.TextBox
    Friend WithEvents dstServiceAuthRadioBtn As System.Windows.Forms.RadioButton
    Friend WithEvents dstUserAuthRadioBtn As System.Windows.Forms.RadioButton

    ''' <summary>
    ''' Both fields start at 0 until a caller assigns them.
    ''' </summary>
    Public mode As Integer
    Public row As Integer

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally guarantees MyBase.Dispose still runs if components.Dispose throws.
        Try
            ' Components are only released on explicit disposal; the Nothing check covers forms
            ' where no container was created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
