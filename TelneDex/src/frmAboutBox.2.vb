Imports System.Reflection

Public NotInheritable Class frmAboutBox

    Public Sub New()
        InitializeComponent()
        AddHandler btnPing.Click, AddressOf btnPing_Click
    End Sub

    Private Sub AboutBox1_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim fdl As String

        frmMain.Cursor = Cursors.WaitCursor
        ' Set the title of the form.
        Dim applicationTitle As String
        ' When the assembly has no Title set, the title falls back to the assembly name with its
        ' extension removed.
        If My.Application.Info.Title <> "" Then
            applicationTitle = My.Application.Info.Title
        Else
            applicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If
        Me.Text = String.Format("About {0}", applicationTitle)
        ' Initialize all of the text displayed on the About Box.
        Me.lbl1.Text = My.Application.Info.ProductName
        Me.lbl2.Text = String.Format("Version {0}", My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision)
        Me.lbl3.Text = My.Application.Info.Copyright
        Me.lbl4.Text = My.Application.Info.CompanyName
        Me.lbl5.Text = "Machine Identifier: " & MachineIdentifier
        Me.lbl6.Text = "UMID:" & UMID
        Me.TextBoxDescription.Text = My.Application.Info.Description

        ' FEED_LEFT_TO_RIGHT only picks the wording shown on the feed direction label.
        If FEED_LEFT_TO_RIGHT = True Then
            fdl = "Left To Right"
        Else
            fdl = "Right To Left"
        End If

        ' These assignments run after the ones above, so the labels end up showing machine
        ' details.
        lbl1.Text = "Rhino Software Version: " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build & "." & My.Application.Info.Version.Revision
        lbl2.Text = "Machine Type: " & RhinoVersion.ToString()
        lbl3.Text = "Feed Direction: " & fdl
        ' Only an existing "1100" in the caption is swapped for the machine type with its "v"
        ' removed, so "v1200" would give "1200"; a caption without "1100" is left unchanged.
        Me.Text = Me.Text.Replace("1100", RhinoVersion.ToString().Replace("v", ""))
        lbl4.Text = "Encoder Numerator: " & EncoderNumerator
        lbl5.Text = "Machine Identifier: " & MachineIdentifier
        lbl6.Text = "UMID: " & UMID

        CenterOnPrimaryScreen(Me)

        frmMain.Cursor = Cursors.Default
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clicking OK closes the dialog.
    ''' </summary>
    Private Sub OKButton_Click1(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub


End Class
