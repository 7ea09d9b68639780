<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDemoVfd2002
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDemoVfd2002))
        Me.lblComPort = New System.Windows.Forms.Label()
        Me.cmbComPort = New System.Windows.Forms.ComboBox()
        Me.btnInit = New System.Windows.Forms.Button()
        Me.btnCls = New System.Windows.Forms.Button()
        Me.grp2002Control = New System.Windows.Forms.GroupBox()
        Me.grp2002Demo = New System.Windows.Forms.GroupBox()
        Me.btnDispAzukari = New System.Windows.Forms.Button()
        Me.btnDispUriage = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.serPort = New System.IO.Ports.SerialPort(Me.components)
        Me.grp2002Control.SuspendLayout()
        Me.grp2002Demo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblComPort
        '
        Me.lblComPort.AutoSize = True
        Me.lblComPort.Location = New System.Drawing.Point(10, 35)
        Me.lblComPort.Name = "lblComPort"
        Me.lblComPort.Size = New System.Drawing.Size(41, 12)
        Me.lblComPort.TabIndex = 0
        Me.lblComPort.Text = "送信先"
        '
        'cmbComPort
        '
        Me.cmbComPort.FormattingEnabled = True
        Me.cmbComPort.Location = New System.Drawing.Point(75, 35)
        Me.cmbComPort.Name = "cmbComPort"
        Me.cmbComPort.Size = New System.Drawing.Size(138, 20)
        Me.cmbComPort.TabIndex = 1
        '
        'btnInit
        '
        Me.btnInit.Location = New System.Drawing.Point(63, 28)
        Me.btnInit.Name = "btnInit"
        Me.btnInit.Size = New System.Drawing.Size(138, 23)
        Me.btnInit.TabIndex = 2
        Me.btnInit.Text = "初期化"
        Me.btnInit.UseVisualStyleBackColor = True
        '
        'btnCls
        '
        Me.btnCls.Location = New System.Drawing.Point(63, 67)
        Me.btnCls.Name = "btnCls"
        Me.btnCls.Size = New System.Drawing.Size(138, 23)
        Me.btnCls.TabIndex = 2
        Me.btnCls.Text = "画面クリア"
        Me.btnCls.UseVisualStyleBackColor = True
        '
        'grp2002Control
        '
        Me.grp2002Control.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp2002Control.Controls.Add(Me.btnCls)
        Me.grp2002Control.Controls.Add(Me.btnInit)
        Me.grp2002Control.Location = New System.Drawing.Point(12, 74)
        Me.grp2002Control.Name = "grp2002Control"
        Me.grp2002Control.Size = New System.Drawing.Size(231, 114)
        Me.grp2002Control.TabIndex = 3
        Me.grp2002Control.TabStop = False
        Me.grp2002Control.Text = "VFD2002E 制御"
        '
        'grp2002Demo
        '
        Me.grp2002Demo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grp2002Demo.Controls.Add(Me.btnDispAzukari)
        Me.grp2002Demo.Controls.Add(Me.btnDispUriage)
        Me.grp2002Demo.Location = New System.Drawing.Point(12, 195)
        Me.grp2002Demo.Name = "grp2002Demo"
        Me.grp2002Demo.Size = New System.Drawing.Size(231, 114)
        Me.grp2002Demo.TabIndex = 4
        Me.grp2002Demo.TabStop = False
        Me.grp2002Demo.Text = "VFD2002E デモメッセージ表示"
        '
        'btnDispAzukari
        '
        Me.btnDispAzukari.Location = New System.Drawing.Point(65, 70)
        Me.btnDispAzukari.Name = "btnDispAzukari"
        Me.btnDispAzukari.Size = New System.Drawing.Size(138, 23)
        Me.btnDispAzukari.TabIndex = 2
        Me.btnDispAzukari.Text = "お預かり金額"
        Me.btnDispAzukari.UseVisualStyleBackColor = True
        '
        'btnDispUriage
        '
        Me.btnDispUriage.Location = New System.Drawing.Point(63, 32)
        Me.btnDispUriage.Name = "btnDispUriage"
        Me.btnDispUriage.Size = New System.Drawing.Size(138, 23)
        Me.btnDispUriage.TabIndex = 2
        Me.btnDispUriage.Text = "商品売り上げ"
        Me.btnDispUriage.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Location = New System.Drawing.Point(77, 324)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(138, 23)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "終了"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(131, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(119, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "by Sample Soft 2014"
        '
        'serPort
        '
        '
        'frmDemoVfd2002
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 371)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.grp2002Demo)
        Me.Controls.Add(Me.grp2002Control)
        Me.Controls.Add(Me.cmbComPort)
        Me.Controls.Add(Me.lblComPort)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(270, 410)
        Me.Name = "frmDemoVfd2002"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "VFD2002Eテスト by VB2013"
        Me.grp2002Control.ResumeLayout(False)
        Me.grp2002Demo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblComPort As System.Windows.Forms.Label
    Friend WithEvents cmbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents btnInit As System.Windows.Forms.Button
    Friend WithEvents btnCls As System.Windows.Forms.Button
    Friend WithEvents grp2002Control As System.Windows.Forms.GroupBox
    Friend WithEvents grp2002Demo As System.Windows.Forms.GroupBox
    Friend WithEvents btnDispAzukari As System.Windows.Forms.Button
    Friend WithEvents btnDispUriage As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents serPort As System.IO.Ports.SerialPort

End Class
