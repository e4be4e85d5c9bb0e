<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.btnBrowse = New System.Windows.Forms.Button()
        Me.lblMinTimeSQL = New System.Windows.Forms.Label()
        Me.txtMinTimeSQL = New System.Windows.Forms.TextBox()
        Me.lblMinTimeLog = New System.Windows.Forms.Label()
        Me.txtMinTimeLog = New System.Windows.Forms.TextBox()
        Me.btnAnalyseSQL = New System.Windows.Forms.Button()
        Me.btnAnalyseLog = New System.Windows.Forms.Button()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnView = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.dgResults = New System.Windows.Forms.DataGridView()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ofdFile = New System.Windows.Forms.OpenFileDialog()
        Me.sfdExport = New System.Windows.Forms.SaveFileDialog()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picLogo
        '
        Me.picLogo.Image = Global.FenraRa.My.Resources.Resources.SOLVOROSiebelLogalyser
        Me.picLogo.Location = New System.Drawing.Point(12, 12)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(120, 60)
        Me.picLogo.TabStop = False
        '
        'lblFile
        '
        Me.lblFile.AutoSize = True
        Me.lblFile.Location = New System.Drawing.Point(150, 15)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Text = "Log file:"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(290, 12)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(360, 20)
        Me.txtFile.TabIndex = 0
        '
        'btnBrowse
        '
        Me.btnBrowse.Location = New System.Drawing.Point(656, 10)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Size = New System.Drawing.Size(32, 23)
        Me.btnBrowse.TabIndex = 1
        Me.btnBrowse.Text = "..."
        '
        'lblMinTimeSQL
        '
        Me.lblMinTimeSQL.AutoSize = True
        Me.lblMinTimeSQL.Location = New System.Drawing.Point(150, 45)
        Me.lblMinTimeSQL.Name = "lblMinTimeSQL"
        Me.lblMinTimeSQL.Text = "SQL minimum time (s):"
        '
        'txtMinTimeSQL
        '
        Me.txtMinTimeSQL.Location = New System.Drawing.Point(290, 42)
        Me.txtMinTimeSQL.Name = "txtMinTimeSQL"
        Me.txtMinTimeSQL.Size = New System.Drawing.Size(60, 20)
        Me.txtMinTimeSQL.TabIndex = 2
        '
        'lblMinTimeLog
        '
        Me.lblMinTimeLog.AutoSize = True
        Me.lblMinTimeLog.Location = New System.Drawing.Point(380, 45)
        Me.lblMinTimeLog.Name = "lblMinTimeLog"
        Me.lblMinTimeLog.Text = "Log minimum time (s):"
        '
        'txtMinTimeLog
        '
        Me.txtMinTimeLog.Location = New System.Drawing.Point(520, 42)
        Me.txtMinTimeLog.Name = "txtMinTimeLog"
        Me.txtMinTimeLog.Size = New System.Drawing.Size(60, 20)
        Me.txtMinTimeLog.TabIndex = 3
        '
        'btnAnalyseSQL
        '
        Me.btnAnalyseSQL.Location = New System.Drawing.Point(12, 84)
        Me.btnAnalyseSQL.Name = "btnAnalyseSQL"
        Me.btnAnalyseSQL.Size = New System.Drawing.Size(100, 23)
        Me.btnAnalyseSQL.TabIndex = 4
        Me.btnAnalyseSQL.Text = "Analyse SQL"
        '
        'btnAnalyseLog
        '
        Me.btnAnalyseLog.Location = New System.Drawing.Point(118, 84)
        Me.btnAnalyseLog.Name = "btnAnalyseLog"
        Me.btnAnalyseLog.Size = New System.Drawing.Size(100, 23)
        Me.btnAnalyseLog.TabIndex = 5
        Me.btnAnalyseLog.Text = "Analyse Log"
        '
        'btnExport
        '
        Me.btnExport.Location = New System.Drawing.Point(224, 84)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(100, 23)
        Me.btnExport.TabIndex = 6
        Me.btnExport.Text = "Export"
        '
        'btnView
        '
        Me.btnView.Location = New System.Drawing.Point(330, 84)
        Me.btnView.Name = "btnView"
        Me.btnView.Size = New System.Drawing.Size(100, 23)
        Me.btnView.TabIndex = 7
        Me.btnView.Text = "View"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(436, 84)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(100, 23)
        Me.btnHelp.TabIndex = 8
        Me.btnHelp.Text = "Help"
        '
        'dgResults
        '
        Me.dgResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgResults.Location = New System.Drawing.Point(12, 116)
        Me.dgResults.Name = "dgResults"
        Me.dgResults.ReadOnly = True
        Me.dgResults.Size = New System.Drawing.Size(676, 300)
        Me.dgResults.TabIndex = 9
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Location = New System.Drawing.Point(0, 422)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(700, 18)
        '
        'sfdExport
        '
        Me.sfdExport.Filter = "CSV (*.csv)|*.csv|Text, tab separated (*.txt)|*.txt|CSV of the whole table (*.csv)|*.csv"
        '
        'frmMain
        '
        Me.ClientSize = New System.Drawing.Size(700, 440)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.txtFile)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.lblMinTimeSQL)
        Me.Controls.Add(Me.txtMinTimeSQL)
        Me.Controls.Add(Me.lblMinTimeLog)
        Me.Controls.Add(Me.txtMinTimeLog)
        Me.Controls.Add(Me.btnAnalyseSQL)
        Me.Controls.Add(Me.btnAnalyseLog)
        Me.Controls.Add(Me.btnExport)
        Me.Controls.Add(Me.btnView)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.dgResults)
        Me.Controls.Add(Me.lblStatus)
        Me.Name = "frmMain"
        Me.Text = "FenraRa"
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowse As System.Windows.Forms.Button
    Friend WithEvents lblMinTimeSQL As System.Windows.Forms.Label
    Friend WithEvents txtMinTimeSQL As System.Windows.Forms.TextBox
    Friend WithEvents lblMinTimeLog As System.Windows.Forms.Label
    Friend WithEvents txtMinTimeLog As System.Windows.Forms.TextBox
    Friend WithEvents btnAnalyseSQL As System.Windows.Forms.Button
    Friend WithEvents btnAnalyseLog As System.Windows.Forms.Button
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnView As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents dgResults As System.Windows.Forms.DataGridView
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents ofdFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdExport As System.Windows.Forms.SaveFileDialog
End Class
