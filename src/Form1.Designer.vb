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
        Me.btnAddNode = New System.Windows.Forms.Button()
        Me.tvwRoadmap = New System.Windows.Forms.TreeView()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.tbxInput = New System.Windows.Forms.TextBox()
        Me.btnLoadXML = New System.Windows.Forms.Button()
        Me.btnWriteXML = New System.Windows.Forms.Button()
        Me.btnNodeDown = New System.Windows.Forms.Button()
        Me.btnNodeUp = New System.Windows.Forms.Button()
        Me.btnDeleteNode = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.pnlCircularView = New System.Windows.Forms.Panel()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAddNode
        '
        Me.btnAddNode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddNode.Location = New System.Drawing.Point(492, 77)
        Me.btnAddNode.Name = "btnAddNode"
        Me.btnAddNode.Size = New System.Drawing.Size(210, 45)
        Me.btnAddNode.TabIndex = 0
        Me.btnAddNode.Text = "Add Node"
        Me.btnAddNode.UseVisualStyleBackColor = True
        '
        'tvwRoadmap
        '
        Me.tvwRoadmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tvwRoadmap.Location = New System.Drawing.Point(24, 142)
        Me.tvwRoadmap.Name = "tvwRoadmap"
        Me.tvwRoadmap.Size = New System.Drawing.Size(1156, 863)
        Me.tvwRoadmap.TabIndex = 1
        '
        'btnExit
        '
        Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit.Location = New System.Drawing.Point(1058, 35)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(181, 58)
        Me.btnExit.TabIndex = 2
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMain.Location = New System.Drawing.Point(26, 114)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(1213, 1069)
        Me.tabMain.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.btnClear)
        Me.TabPage1.Controls.Add(Me.tbxInput)
        Me.TabPage1.Controls.Add(Me.btnLoadXML)
        Me.TabPage1.Controls.Add(Me.btnWriteXML)
        Me.TabPage1.Controls.Add(Me.btnNodeDown)
        Me.TabPage1.Controls.Add(Me.btnNodeUp)
        Me.TabPage1.Controls.Add(Me.btnDeleteNode)
        Me.TabPage1.Controls.Add(Me.tvwRoadmap)
        Me.TabPage1.Controls.Add(Me.btnAddNode)
        Me.TabPage1.Location = New System.Drawing.Point(4, 41)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1205, 1024)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Nodes"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'tbxInput
        '
        Me.tbxInput.Location = New System.Drawing.Point(24, 80)
        Me.tbxInput.Name = "tbxInput"
        Me.tbxInput.Size = New System.Drawing.Size(434, 39)
        Me.tbxInput.TabIndex = 7
        '
        'btnLoadXML
        '
        Me.btnLoadXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLoadXML.Location = New System.Drawing.Point(970, 77)
        Me.btnLoadXML.Name = "btnLoadXML"
        Me.btnLoadXML.Size = New System.Drawing.Size(210, 45)
        Me.btnLoadXML.TabIndex = 6
        Me.btnLoadXML.Text = "Load XML"
        Me.btnLoadXML.UseVisualStyleBackColor = True
        '
        'btnWriteXML
        '
        Me.btnWriteXML.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnWriteXML.Location = New System.Drawing.Point(970, 13)
        Me.btnWriteXML.Name = "btnWriteXML"
        Me.btnWriteXML.Size = New System.Drawing.Size(210, 45)
        Me.btnWriteXML.TabIndex = 5
        Me.btnWriteXML.Text = "Write XML"
        Me.btnWriteXML.UseVisualStyleBackColor = True
        '
        'btnNodeDown
        '
        Me.btnNodeDown.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNodeDown.Location = New System.Drawing.Point(730, 77)
        Me.btnNodeDown.Name = "btnNodeDown"
        Me.btnNodeDown.Size = New System.Drawing.Size(210, 45)
        Me.btnNodeDown.TabIndex = 4
        Me.btnNodeDown.Text = "Node Down"
        Me.btnNodeDown.UseVisualStyleBackColor = True
        '
        'btnNodeUp
        '
        Me.btnNodeUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNodeUp.Location = New System.Drawing.Point(730, 13)
        Me.btnNodeUp.Name = "btnNodeUp"
        Me.btnNodeUp.Size = New System.Drawing.Size(210, 45)
        Me.btnNodeUp.TabIndex = 3
        Me.btnNodeUp.Text = "Node Up"
        Me.btnNodeUp.UseVisualStyleBackColor = True
        '
        'btnDeleteNode
        '
        Me.btnDeleteNode.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeleteNode.Location = New System.Drawing.Point(492, 13)
        Me.btnDeleteNode.Name = "btnDeleteNode"
        Me.btnDeleteNode.Size = New System.Drawing.Size(210, 45)
        Me.btnDeleteNode.TabIndex = 2
        Me.btnDeleteNode.Text = "Delete Node"
        Me.btnDeleteNode.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.pnlCircularView)
        Me.TabPage2.Location = New System.Drawing.Point(4, 41)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1205, 1024)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Circular View"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog2"
        '
        'btnClear
        '
        Me.btnClear.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClear.Location = New System.Drawing.Point(248, 13)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(210, 45)
        Me.btnClear.TabIndex = 8
        Me.btnClear.Text = "Clear Model"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'pnlCircularView
        '
        Me.pnlCircularView.Location = New System.Drawing.Point(16, 19)
        Me.pnlCircularView.Name = "pnlCircularView"
        Me.pnlCircularView.Size = New System.Drawing.Size(1169, 985)
        Me.pnlCircularView.TabIndex = 0
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1266, 1208)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.btnExit)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnAddNode As Button
    Friend WithEvents tvwRoadmap As TreeView
    Friend WithEvents btnExit As Button
    Friend WithEvents tabMain As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents btnNodeDown As Button
    Friend WithEvents btnNodeUp As Button
    Friend WithEvents btnDeleteNode As Button
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents btnWriteXML As Button
    Friend WithEvents btnLoadXML As Button
    Friend WithEvents tbxInput As TextBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents btnClear As Button
    Friend WithEvents pnlCircularView As Panel
End Class
