' Designer-side half of the main window's partial class: it declares the menu, toolbar, status
' bar, tree view, button and timer controls plus a few state fields, and it owns cleanup. The
' constructor calls InitializeComponent so every control exists before anything else on the form
' touches it. Dispose releases the designer's component container first and then hands off to the
' base form, which tears down the window and its child controls.
Imports System
Imports System.IO
Imports SmartGen.My
Imports System.Threading
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' components stays Nothing when no designer component needed a container. When
            ' disposing is False (the finalizer path), managed objects are left alone and only the
            ' base class cleans up.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form releases the window handle and disposes the child controls it holds.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handler methods attach to these controls through Handles clauses. Friend
    ''' exposes them to other code in the same assembly.
    ''' </summary>
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents 连接EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 端口UToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 读取配置RToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 写入配置WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 选项TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 模块MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 语言ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 中文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 英文ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handlers can update these
    ''' controls directly.
    ''' </summary>
    Friend WithEvents TmrMain As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 操作权限ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 在线更新ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 另存为ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Despite the TextBox name, this field is a ToolStripComboBox, so it has an item list and
    ''' selection rather than a plain text field.
    ''' </summary>
    Friend WithEvents ToolStripTextBox3 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    ''' <summary>
    ''' Despite the SplitButton name, this field is also a ToolStripComboBox.
    ''' </summary>
    Friend WithEvents ToolStripSplitButton1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripTextBox4 As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents HGM8140ZToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSplitButton2 As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents HGM8140ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HGM8140ZToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

    Dim LFlag As Boolean = False
    Dim PNodeIndex As Integer 'for chartarray node
    Dim ChildIndex As Integer

    Dim NetErr As Boolean = False
    ''' <summary>
    ''' Field initializers run before the constructor body, so this warning form is created with
    ''' every FrmMain instance, ahead of InitializeComponent.
    ''' </summary>
    Dim tempWarnfr As New SmartGen.FrmWarning
    Dim sumCount As Integer 'for progressBar display status
    ''' <summary>
    ''' With no As clause, a field is typed Object, not inferred. It holds a boxed 1 and compiles
    ''' only with Option Strict Off.
    ''' </summary>
    Dim ModuleNum = 1 '=1:9XXX; =2:9210/9220; =3:6110
    Dim printFont As Font
    Dim streamToPrintTemp As StreamReader
    Dim streamToPrint As StreamReader
    ''' <summary>
    ''' Starts at 0, the Integer default, until code assigns it.
    ''' </summary>
    Dim PageNum As Integer
    ''' <summary>
    ''' Public, so other classes can read or set it; starts True.
    ''' </summary>
    Public SplitState As Boolean = True

    Dim SplitRefresh As Boolean = False
    Dim TreeFix As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first here, because until it does, every control field above is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
