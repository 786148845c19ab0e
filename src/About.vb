''' <summary>
''' The About box shows the program's name and version, both read from its assembly.
''' </summary>
Public Class About
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Dim program As System.Reflection.Assembly = GetType(About).Assembly
        Dim product As System.Reflection.AssemblyProductAttribute = _
            Attribute.GetCustomAttribute(program, GetType(System.Reflection.AssemblyProductAttribute))
        ' The label gets two lines: the product name from the assembly's AssemblyProductAttribute,
        ' then "Version " and the assembly's four-part version number, which is the text that
        ' About_box_shows_the_version looks for.
        Label1.Text = product.Product & Environment.NewLine & "Version " & program.GetName().Version.ToString()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only when disposing is True, and components stays
        ' Nothing if the designer never created a container.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Dispose always runs, so the form's handle and controls are released whatever
        ' disposing is.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The button returns DialogResult OK and is both AcceptButton and CancelButton, so Enter and
    ''' Esc press it as well.
    ''' </summary>
    Friend WithEvents close_about As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.close_about = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 40)
        Me.Label1.TabIndex = 0
        '
        'close_about
        '
        Me.close_about.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.close_about.Location = New System.Drawing.Point(197, 60)
        Me.close_about.Name = "close_about"
        Me.close_about.Size = New System.Drawing.Size(75, 23)
        Me.close_about.TabIndex = 1
        Me.close_about.Text = "OK"
        '
        'About
        '
        Me.AcceptButton = Me.close_about
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.CancelButton = Me.close_about
        Me.ClientSize = New System.Drawing.Size(284, 95)
        Me.Controls.Add(Me.close_about)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "About"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Front End"
        Me.ResumeLayout(False)

    End Sub

#End Region

    Private Sub close_about_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles close_about.Click
        ' The About test expects the box to be disposed after this click.
        Me.Close()
    End Sub
End Class
