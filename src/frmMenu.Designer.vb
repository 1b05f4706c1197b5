Partial Public Class frmMenu
	Inherits System.Windows.Forms.Form

#Region " Windows フォーム デザイナで生成されたコード "

	'Form は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
	'コード エディタは使用しないでください。
	Friend WithEvents btnClass1 As System.Windows.Forms.Button
	Friend WithEvents btnSortList As System.Windows.Forms.Button
	Friend WithEvents btnQuit As System.Windows.Forms.Button
	Friend WithEvents btnCollection As System.Windows.Forms.Button
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.btnClass1 = New System.Windows.Forms.Button
		Me.btnCollection = New System.Windows.Forms.Button
		Me.btnQuit = New System.Windows.Forms.Button
		Me.btnSortList = New System.Windows.Forms.Button
		Me.SuspendLayout()
		'
		'btnClass1
		'
		Me.btnClass1.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnClass1.Location = New System.Drawing.Point(24, 32)
		Me.btnClass1.Name = "btnClass1"
		Me.btnClass1.Size = New System.Drawing.Size(128, 23)
		Me.btnClass1.TabIndex = 0
		Me.btnClass1.Text = "最初のクラス(&C)"
		'
		'btnCollection
		'
		Me.btnCollection.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnCollection.Location = New System.Drawing.Point(24, 80)
		Me.btnCollection.Name = "btnCollection"
		Me.btnCollection.Size = New System.Drawing.Size(128, 23)
		Me.btnCollection.TabIndex = 1
		Me.btnCollection.Text = "コレクション(&L)"
		'
		'btnQuit
		'
		Me.btnQuit.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnQuit.Location = New System.Drawing.Point(24, 224)
		Me.btnQuit.Name = "btnQuit"
		Me.btnQuit.Size = New System.Drawing.Size(120, 23)
		Me.btnQuit.TabIndex = 2
		Me.btnQuit.Text = "終了(&Q)"
		'
		'btnSortList
		'
		Me.btnSortList.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.btnSortList.Location = New System.Drawing.Point(24, 122)
		Me.btnSortList.Name = "btnSortList"
		Me.btnSortList.Size = New System.Drawing.Size(128, 23)
		Me.btnSortList.TabIndex = 3
		Me.btnSortList.Text = "SortList(&S)"
		'
		'frmMenu
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
		Me.ClientSize = New System.Drawing.Size(176, 266)
		Me.ControlBox = False
		Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnSortList, Me.btnQuit, Me.btnCollection, Me.btnClass1})
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmMenu"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "メニュー"
		Me.ResumeLayout(False)

	End Sub

#End Region

End Class
