''' <summary>
''' Fills an About window with product name, version and build text, matches the main form's topmost
''' setting, and builds a link label in code whose clicks, like those of a second link label, hand a
''' web address to OpenExplore.
''' </summary>
Public Class frmAbout

    Public Sub New()

        InitializeComponent()
        LName.Text = Application.ProductName
        lVersion.Text = "Version " & Application.ProductVersion & " " & "(beta)"
        lDate.Text = "Build " & 164 & " (Jule 11, 2011)"
        lCopyrights1.Text = "© 2010-2011 Home."
        lCopyrights2.Text = "All rights reserved."
        Me.TopMost = frmMain.TopMost

        ' Assigning a new instance to the WithEvents field moves the Handles-bound click handler
        ' onto this label.
        LinkLabel1 = New LinkLabel()
        LinkLabel1.Location = New Point(12, 165)
        LinkLabel1.AutoSize = True
        LinkLabel1.DisabledLinkColor = Color.Red
        LinkLabel1.VisitedLinkColor = Color.Blue
        LinkLabel1.LinkBehavior = LinkBehavior.HoverUnderline
        LinkLabel1.LinkColor = Color.Navy
        LinkLabel1.TabIndex = 0
        LinkLabel1.TabStop = True
        LinkLabel1.LinkArea = New LinkArea(14, 14)
        LinkLabel1.Links(0).Visited = True
        LinkLabel1.Text = "Visit Forum On rutracker.org"
        LinkLabel1.Links(0).LinkData = "http://rutracker.org/forum/viewtopic.php?t=3277616"
        ' The label exists only in code, so it appears only once added to the form's controls.
        Me.Controls.AddRange(New Control() {LinkLabel1})

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Определяем целевую страницу
        Dim target As String = CStr(e.Link.LinkData)
        ' The address comes from the clicked link's LinkData.
        OpenExplore(target)
    End Sub

    Private Sub LinkLabel2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        ' Shows the link in its visited color after a click.
        Me.LinkLabel2.LinkVisited = True
        OpenExplore("http://docs.example/manual")
    End Sub
End Class
