''' <summary>
''' About dialog that, on load, fills its labels from the running assembly's product information and
''' points the two link labels at the web and contact targets held in the fields above. Link clicks
''' build a ProcessStartInfo and pass it to OpenLink, which starts it and shows an error box if that
''' fails.
''' </summary>
Public Class frmAbout
    Dim strWebURL As String = "https://www.vendor.example/"
    Dim strContactEmail As String = "info@vendor.example"
    Dim strSupEmail As String = "support@vendor.example"

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Close()
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strAppName As String

        strAppName = My.Application.Info.ProductName.ToString

        Try
            ' Replaces the link at index 0 with one spanning the whole label text, so a click
            ' anywhere on it carries strWebURL as LinkData; if the label has no link, Links(0)
            ' throws and every label below keeps its designer text.
            llblURL.Links.Remove(llblURL.Links(0))
            llblURL.Links.Add(0, llblURL.Text.Length, strWebURL)

            llblEmail.Links.Remove(llblEmail.Links(0))
            ' The email click handler builds its address from the label's visible text, not from
            ' this LinkData.
            llblEmail.Links.Add(0, llblEmail.Text.Length, strContactEmail)

            Me.Text = "About " & My.Application.Info.ProductName

            lblName.Text = strAppName
            lblName2.Text = strAppName
            lblName3.Text = strAppName
            lblName4.Text = strAppName
            lblDesc.Text = My.Application.Info.Description.ToString
            lblVersion.Text = "Assembly Version: " & My.Application.Info.Version.ToString
            lblCopyright.Text = My.Application.Info.Copyright.ToString
            lblCurDir.Text = "Location: " & strInstDir
            ' The tooltip repeats the location so it stays readable if the label clips a long
            ' path.
            ToolTip1.SetToolTip(lblCurDir, lblCurDir.Text)
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
    End Sub

    Private Sub cmdInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfo.Click
        Try
            ' Any exception from Shell, such as a missing file at this fixed path, lands in the
            ' catch below.
            Shell("C:\Program Files\Common Files\Microsoft Shared\MSInfo\Msinfo32.exe", AppWinStyle.MinimizedFocus)
        Catch
            MsgBox("System Information not available or not found on this operating system.", MsgBoxStyle.Critical, "System Info Open Error")
        End Try

    End Sub

    Private Sub llblURL_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblURL.LinkClicked
        Dim sData As New ProcessStartInfo(e.Link.LinkData.ToString())
        OpenLink(sData)

    End Sub

    Private Sub llblEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblEmail.LinkClicked
        ' For example, a link with Start 0 covering the whole text produces "mailto:" followed by
        ' the full label text.
        OpenLink(New ProcessStartInfo("mailto:" + llblEmail.Text.Substring(e.Link.Start, e.Link.Length)))

    End Sub

    Private Sub llblSupEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llblSupEmail.LinkClicked
        ' Load does not reset this label's links, so the clicked range is whatever the label
        ' already defines.
        OpenLink(New ProcessStartInfo("mailto:" + llblSupEmail.Text.Substring(e.Link.Start, e.Link.Length)))

    End Sub

    ''' <summary>Hands a link to the system's browser or mail program; where there is none it reports as System Info does.</summary>
    Private Sub OpenLink(ByVal sData As ProcessStartInfo)
        Try
            Process.Start(sData)
        Catch
            ' The message names FileName, so for mail links the "mailto:" prefix is shown too.
            MsgBox("No program to open '" & sData.FileName & "' found on this operating system.", MsgBoxStyle.Critical, "Link Open Error")
        End Try
    End Sub

End Class
