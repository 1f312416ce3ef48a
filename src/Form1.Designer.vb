<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.rbFile = New System.Windows.Forms.RadioButton()
        Me.rbText = New System.Windows.Forms.RadioButton()
        Me.tbText = New System.Windows.Forms.TextBox()
        Me.tbFile = New System.Windows.Forms.TextBox()
        Me.bOpen = New System.Windows.Forms.Button()
        Me.ofdFile = New System.Windows.Forms.OpenFileDialog()
        Me.tbHashResult = New System.Windows.Forms.TextBox()
        Me.bHash = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.bCopy = New System.Windows.Forms.Button()
        Me.llELVIFEN = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'rbFile
        '
        Me.rbFile.AutoSize = True
        Me.rbFile.Location = New System.Drawing.Point(13, 13)
        Me.rbFile.Name = "rbFile"
        Me.rbFile.Size = New System.Drawing.Size(41, 17)
        Me.rbFile.TabIndex = 0
        Me.rbFile.TabStop = True
        Me.rbFile.Text = "File"
        Me.rbFile.UseVisualStyleBackColor = True
        '
        'rbText
        '
        Me.rbText.AutoSize = True
        Me.rbText.Location = New System.Drawing.Point(13, 37)
        Me.rbText.Name = "rbText"
        Me.rbText.Size = New System.Drawing.Size(46, 17)
        Me.rbText.TabIndex = 1
        Me.rbText.TabStop = True
        Me.rbText.Text = "Text"
        Me.rbText.UseVisualStyleBackColor = True
        '
        'tbText
        '
        Me.tbText.Enabled = False
        Me.tbText.Location = New System.Drawing.Point(82, 37)
        Me.tbText.Multiline = True
        Me.tbText.Name = "tbText"
        Me.tbText.Size = New System.Drawing.Size(257, 48)
        Me.tbText.TabIndex = 2
        Me.tbText.WordWrap = False
        '
        'tbFile
        '
        Me.tbFile.Location = New System.Drawing.Point(82, 13)
        Me.tbFile.Name = "tbFile"
        Me.tbFile.ReadOnly = True
        Me.tbFile.Size = New System.Drawing.Size(219, 20)
        Me.tbFile.TabIndex = 3
        '
        'bOpen
        '
        Me.bOpen.Location = New System.Drawing.Point(307, 13)
        Me.bOpen.Name = "bOpen"
        Me.bOpen.Size = New System.Drawing.Size(32, 20)
        Me.bOpen.TabIndex = 4
        Me.bOpen.Text = "..."
        Me.bOpen.UseVisualStyleBackColor = True
        '
        'ofdFile
        '
        Me.ofdFile.Title = "Open a file to hash..."
        '
        'tbHashResult
        '
        Me.tbHashResult.Location = New System.Drawing.Point(93, 91)
        Me.tbHashResult.Name = "tbHashResult"
        Me.tbHashResult.ReadOnly = True
        Me.tbHashResult.Size = New System.Drawing.Size(246, 20)
        Me.tbHashResult.TabIndex = 5
        '
        'bHash
        '
        Me.bHash.Enabled = False
        Me.bHash.Location = New System.Drawing.Point(12, 65)
        Me.bHash.Name = "bHash"
        Me.bHash.Size = New System.Drawing.Size(65, 20)
        Me.bHash.TabIndex = 6
        Me.bHash.Text = "Get Hash!"
        Me.bHash.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 118)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(288, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "WARNING: Hashing large files may crash system! (<200mb)"
        '
        'bCopy
        '
        Me.bCopy.Enabled = False
        Me.bCopy.Location = New System.Drawing.Point(12, 91)
        Me.bCopy.Name = "bCopy"
        Me.bCopy.Size = New System.Drawing.Size(75, 20)
        Me.bCopy.TabIndex = 8
        Me.bCopy.Text = "Copy Hash!"
        Me.bCopy.UseVisualStyleBackColor = True
        '
        'llELVIFEN
        '
        Me.llELVIFEN.AutoSize = True
        Me.llELVIFEN.Location = New System.Drawing.Point(310, 118)
        Me.llELVIFEN.Name = "llELVIFEN"
        Me.llELVIFEN.Size = New System.Drawing.Size(29, 13)
        Me.llELVIFEN.TabIndex = 9
        Me.llELVIFEN.TabStop = True
        Me.llELVIFEN.Text = "ELVIFEN"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 140)
        Me.Controls.Add(Me.llELVIFEN)
        Me.Controls.Add(Me.bCopy)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.bHash)
        Me.Controls.Add(Me.tbHashResult)
        Me.Controls.Add(Me.bOpen)
        Me.Controls.Add(Me.tbFile)
        Me.Controls.Add(Me.tbText)
        Me.Controls.Add(Me.rbText)
        Me.Controls.Add(Me.rbFile)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "HashX - Hashing App for SHA512"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents rbFile As RadioButton
    Friend WithEvents rbText As RadioButton
    Friend WithEvents tbText As TextBox
    Friend WithEvents tbFile As TextBox
    Friend WithEvents bOpen As Button
    Friend WithEvents ofdFile As OpenFileDialog
    Friend WithEvents tbHashResult As TextBox
    Friend WithEvents bHash As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents bCopy As Button
    Friend WithEvents llELVIFEN As LinkLabel
End Class
