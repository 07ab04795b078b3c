Partial Class ComYorokuForm
    Inherits ComForm

#Region " 構造化フォーム作成をされても残すプロシージャ "

    ''' <summary>
    ''' InitializeComponent
    ''' </summary>
    ''' <remarks>デザイナ使用のため常に置いておく</remarks>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ComYorokuForm))
        Me.SuspendLayout()
        '
        'ComYorokuForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.ClientSize = New System.Drawing.Size(1264, 701)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ComYorokuForm"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
