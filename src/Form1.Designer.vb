Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents InDateH As System.Windows.Forms.TextBox
    Friend WithEvents CalcH As System.Windows.Forms.Button
    Friend WithEvents InDateG As System.Windows.Forms.DateTimePicker
    Friend WithEvents CalcG As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.InDateH = New System.Windows.Forms.TextBox
        Me.InDateG = New System.Windows.Forms.DateTimePicker
        Me.CalcH = New System.Windows.Forms.Button
        Me.CalcG = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'InDateH
        '
        Me.InDateH.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.InDateH.Location = New System.Drawing.Point(64, 131)
        Me.InDateH.Name = "InDateH"
        Me.InDateH.Size = New System.Drawing.Size(120, 29)
        Me.InDateH.TabIndex = 0
        Me.InDateH.Text = "01/01/1420"
        '
        'InDateG
        '
        Me.InDateG.CustomFormat = "dd/MM/yyyy"
        Me.InDateG.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.InDateG.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.InDateG.Location = New System.Drawing.Point(64, 192)
        Me.InDateG.MaxDate = New Date(2029, 5, 13, 0, 0, 0, 0)
        Me.InDateG.MinDate = New Date(1883, 10, 31, 0, 0, 0, 0)
        Me.InDateG.Name = "InDateG"
        Me.InDateG.Size = New System.Drawing.Size(120, 29)
        Me.InDateG.TabIndex = 1
        '
        'CalcH
        '
        Me.CalcH.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CalcH.Location = New System.Drawing.Point(200, 128)
        Me.CalcH.Name = "CalcH"
        Me.CalcH.Size = New System.Drawing.Size(184, 32)
        Me.CalcH.TabIndex = 2
        Me.CalcH.Text = "Hijri to Gregorian "
        '
        'CalcG
        '
        Me.CalcG.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CalcG.Location = New System.Drawing.Point(200, 189)
        Me.CalcG.Name = "CalcG"
        Me.CalcG.Size = New System.Drawing.Size(184, 32)
        Me.CalcG.TabIndex = 3
        Me.CalcG.Text = "Gregorian to Hijri"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(384, 72)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Hijri Date conversion program 100% based on the official Calendar of Saudi Arabia" & _
        ", this version covers from 1301H to 1450H"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arabic Transparent", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label2.Location = New System.Drawing.Point(24, 248)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(376, 80)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "برنامج لتحويل التاريخ الهجري إلى الميلادي متطابق 100% مع التقاويم الرسمية للمملكة ال" & _
        "عربية السعودية ، هذه النسخة تغطي الفترة من 1301 هجري إلى 1450 هجري"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Label3.Location = New System.Drawing.Point(192, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "V1.2"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(440, 350)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CalcG)
        Me.Controls.Add(Me.CalcH)
        Me.Controls.Add(Me.InDateG)
        Me.Controls.Add(Me.InDateH)
        Me.Name = "Form1"
        Me.Text = "Hijri Date Conversion تحويل التاريخ الهجري    "
        Me.ResumeLayout(False)

    End Sub

End Class
