<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.AxOPOSCAT_VESCA1 = New AxOposCAT_VescaCO.AxOPOSCAT_VESCA()
        Me.UcProg1 = New poscad.ucProg()
        CType(Me.AxOPOSCAT_VESCA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxOPOSCAT_VESCA1
        '
        Me.AxOPOSCAT_VESCA1.Enabled = True
        Me.AxOPOSCAT_VESCA1.Location = New System.Drawing.Point(54, 12)
        Me.AxOPOSCAT_VESCA1.Name = "AxOPOSCAT_VESCA1"
        Me.AxOPOSCAT_VESCA1.OcxState = CType(resources.GetObject("AxOPOSCAT_VESCA1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCAT_VESCA1.Size = New System.Drawing.Size(192, 192)
        Me.AxOPOSCAT_VESCA1.TabIndex = 0
        '
        'UcProg1
        '
        Me.UcProg1.Location = New System.Drawing.Point(358, 88)
        Me.UcProg1.Name = "UcProg1"
        Me.UcProg1.pgText = ""
        Me.UcProg1.pgType = 1
        Me.UcProg1.Size = New System.Drawing.Size(93, 33)
        Me.UcProg1.TabIndex = 1
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 261)
        Me.Controls.Add(Me.UcProg1)
        Me.Controls.Add(Me.AxOPOSCAT_VESCA1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        CType(Me.AxOPOSCAT_VESCA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxOPOSCAT_VESCA1 As AxOposCAT_VescaCO.AxOPOSCAT_VESCA
    Friend WithEvents UcProg1 As ucProg
End Class
