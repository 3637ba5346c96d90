<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.gbPartInfo = New System.Windows.Forms.GroupBox()
        Me.txtPartNumber = New System.Windows.Forms.TextBox()
        Me.lblPartNumber = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItemLanguage = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GermanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpanishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnSaveSession = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnCreateMRCmd = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.gbPartInfo.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbPartInfo
        '
        resources.ApplyResources(Me.gbPartInfo, "gbPartInfo")
        Me.gbPartInfo.Controls.Add(Me.txtPartNumber)
        Me.gbPartInfo.Controls.Add(Me.lblPartNumber)
        Me.gbPartInfo.Name = "gbPartInfo"
        Me.gbPartInfo.TabStop = False
        '
        'txtPartNumber
        '
        resources.ApplyResources(Me.txtPartNumber, "txtPartNumber")
        Me.txtPartNumber.Name = "txtPartNumber"
        '
        'lblPartNumber
        '
        resources.ApplyResources(Me.lblPartNumber, "lblPartNumber")
        Me.lblPartNumber.Name = "lblPartNumber"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(28, 28)
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.GripMargin = New System.Windows.Forms.Padding(2, 2, 0, 2)
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(28, 28)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemLanguage})
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Name = "MenuStrip1"
        '
        'ToolStripMenuItemLanguage
        '
        Me.ToolStripMenuItemLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishToolStripMenuItem, Me.GermanToolStripMenuItem, Me.SpanishToolStripMenuItem})
        Me.ToolStripMenuItemLanguage.Name = "ToolStripMenuItemLanguage"
        resources.ApplyResources(Me.ToolStripMenuItemLanguage, "ToolStripMenuItemLanguage")
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Image = My.Resources.Resources.gb
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        resources.ApplyResources(Me.EnglishToolStripMenuItem, "EnglishToolStripMenuItem")
        '
        'GermanToolStripMenuItem
        '
        Me.GermanToolStripMenuItem.Image = My.Resources.Resources.de
        Me.GermanToolStripMenuItem.Name = "GermanToolStripMenuItem"
        resources.ApplyResources(Me.GermanToolStripMenuItem, "GermanToolStripMenuItem")
        '
        'SpanishToolStripMenuItem
        '
        Me.SpanishToolStripMenuItem.Image = My.Resources.Resources.es
        Me.SpanishToolStripMenuItem.Name = "SpanishToolStripMenuItem"
        resources.ApplyResources(Me.SpanishToolStripMenuItem, "SpanishToolStripMenuItem")
        '
        'btnSaveSession
        '
        resources.ApplyResources(Me.btnSaveSession, "btnSaveSession")
        Me.btnSaveSession.Name = "btnSaveSession"
        Me.btnSaveSession.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnCreateMRCmd
        '
        resources.ApplyResources(Me.btnCreateMRCmd, "btnCreateMRCmd")
        Me.btnCreateMRCmd.Name = "btnCreateMRCmd"
        Me.btnCreateMRCmd.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnCreateMRCmd)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSession)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.gbPartInfo)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.gbPartInfo.ResumeLayout(False)
        Me.gbPartInfo.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents gbPartInfo As GroupBox
    Friend WithEvents txtPartNumber As TextBox
    Friend WithEvents lblPartNumber As Label
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItemLanguage As ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GermanToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpanishToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents btnSaveSession As Button
    Friend WithEvents btnCancel As Button
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents btnCreateMRCmd As Button
    Friend WithEvents FolderBrowserDialog2 As FolderBrowserDialog
End Class
