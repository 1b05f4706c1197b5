Partial Public Class frmClass1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    Friend WithEvents txtIncome As System.Windows.Forms.TextBox
    Friend WithEvents lblSei As System.Windows.Forms.Label
    Friend WithEvents txtMei As System.Windows.Forms.TextBox
    Friend WithEvents lblMei As System.Windows.Forms.Label
    Friend WithEvents txtFurigana As System.Windows.Forms.TextBox
    Friend WithEvents lblFurigana As System.Windows.Forms.Label
    Friend WithEvents txtBirth As System.Windows.Forms.TextBox
    Friend WithEvents txtSei As System.Windows.Forms.TextBox
    Friend WithEvents lblBirth As System.Windows.Forms.Label
    Friend WithEvents lblIncome As System.Windows.Forms.Label
    Friend WithEvents btnWrite As System.Windows.Forms.Button
    Friend WithEvents btnQuit As System.Windows.Forms.Button
    Friend WithEvents btnRead As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblSei = New System.Windows.Forms.Label
        Me.txtSei = New System.Windows.Forms.TextBox
        Me.txtMei = New System.Windows.Forms.TextBox
        Me.lblMei = New System.Windows.Forms.Label
        Me.txtFurigana = New System.Windows.Forms.TextBox
        Me.lblFurigana = New System.Windows.Forms.Label
        Me.txtBirth = New System.Windows.Forms.TextBox
        Me.lblBirth = New System.Windows.Forms.Label
        Me.txtIncome = New System.Windows.Forms.TextBox
        Me.lblIncome = New System.Windows.Forms.Label
        Me.btnWrite = New System.Windows.Forms.Button
        Me.btnRead = New System.Windows.Forms.Button
        Me.btnQuit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblSei
        '
        Me.lblSei.AutoSize = True
        Me.lblSei.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSei.Location = New System.Drawing.Point(16, 24)
        Me.lblSei.Name = "lblSei"
        Me.lblSei.Size = New System.Drawing.Size(17, 12)
        Me.lblSei.TabIndex = 0
        Me.lblSei.Text = "姓"
        '
        'txtSei
        '
        Me.txtSei.Location = New System.Drawing.Point(72, 24)
        Me.txtSei.Name = "txtSei"
        Me.txtSei.TabIndex = 1
        Me.txtSei.Text = ""
        '
        'txtMei
        '
        Me.txtMei.Location = New System.Drawing.Point(72, 64)
        Me.txtMei.Name = "txtMei"
        Me.txtMei.TabIndex = 3
        Me.txtMei.Text = ""
        '
        'lblMei
        '
        Me.lblMei.AutoSize = True
        Me.lblMei.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMei.Location = New System.Drawing.Point(16, 64)
        Me.lblMei.Name = "lblMei"
        Me.lblMei.Size = New System.Drawing.Size(17, 12)
        Me.lblMei.TabIndex = 2
        Me.lblMei.Text = "名"
        '
        'txtFurigana
        '
        Me.txtFurigana.Location = New System.Drawing.Point(72, 104)
        Me.txtFurigana.Name = "txtFurigana"
        Me.txtFurigana.TabIndex = 5
        Me.txtFurigana.Text = ""
        '
        'lblFurigana
        '
        Me.lblFurigana.AutoSize = True
        Me.lblFurigana.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFurigana.Location = New System.Drawing.Point(16, 104)
        Me.lblFurigana.Name = "lblFurigana"
        Me.lblFurigana.Size = New System.Drawing.Size(48, 12)
        Me.lblFurigana.TabIndex = 4
        Me.lblFurigana.Text = "ふりがな"
        '
        'txtBirth
        '
        Me.txtBirth.Location = New System.Drawing.Point(72, 144)
        Me.txtBirth.Name = "txtBirth"
        Me.txtBirth.TabIndex = 7
        Me.txtBirth.Text = ""
        '
        'lblBirth
        '
        Me.lblBirth.AutoSize = True
        Me.lblBirth.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBirth.Location = New System.Drawing.Point(16, 144)
        Me.lblBirth.Name = "lblBirth"
        Me.lblBirth.Size = New System.Drawing.Size(42, 12)
        Me.lblBirth.TabIndex = 6
        Me.lblBirth.Text = "誕生日"
        '
        'txtIncome
        '
        Me.txtIncome.Location = New System.Drawing.Point(72, 184)
        Me.txtIncome.Name = "txtIncome"
        Me.txtIncome.TabIndex = 9
        Me.txtIncome.Text = ""
        '
        'lblIncome
        '
        Me.lblIncome.AutoSize = True
        Me.lblIncome.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblIncome.Location = New System.Drawing.Point(16, 184)
        Me.lblIncome.Name = "lblIncome"
        Me.lblIncome.Size = New System.Drawing.Size(29, 12)
        Me.lblIncome.TabIndex = 8
        Me.lblIncome.Text = "年収"
        '
        'btnWrite
        '
        Me.btnWrite.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnWrite.Location = New System.Drawing.Point(24, 224)
        Me.btnWrite.Name = "btnWrite"
        Me.btnWrite.TabIndex = 10
        Me.btnWrite.Text = "書く(&W)"
        '
        'btnRead
        '
        Me.btnRead.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnRead.Location = New System.Drawing.Point(120, 224)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.TabIndex = 11
        Me.btnRead.Text = "読む(&R)"
        '
        'btnQuit
        '
        Me.btnQuit.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnQuit.Location = New System.Drawing.Point(216, 224)
        Me.btnQuit.Name = "btnQuit"
        Me.btnQuit.TabIndex = 12
        Me.btnQuit.Text = "終了(&Q)"
        '
        'frmClass1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(304, 266)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnQuit, Me.btnRead, Me.btnWrite, Me.txtIncome, Me.lblIncome, Me.txtBirth, Me.lblBirth, Me.txtFurigana, Me.lblFurigana, Me.txtMei, Me.lblMei, Me.txtSei, Me.lblSei})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmClass1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "クラスのテスト"
        Me.ResumeLayout(False)

    End Sub

End Class
