''' <summary>
''' Confirms agreement to a message by enabling Return only while the checkbox is ticked. Return
''' stores the tick state in g_CryptoMessageAgree, and Cancel zeroes that flag plus
''' g_CryptoDisableAgree and g_CryptoFactoryReset.
''' </summary>
Public Class frmMsg

    Private Sub chkAgree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAgree.CheckedChanged

        If chkAgree.Checked Then
            cmdReturn.Enabled = True
        Else
            cmdReturn.Enabled = False
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        g_CryptoDisableAgree = 0
        g_CryptoFactoryReset = 0
        g_CryptoMessageAgree = 0

        ' Unticking the box before closing also disables Return through CheckedChanged, so a
        ' reused form starts locked.
        chkAgree.Checked = False
        Me.Close()
    End Sub


    Private Sub cmdReturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReturn.Click
        If chkAgree.Checked Then
            g_CryptoMessageAgree = 1
        Else
            g_CryptoMessageAgree = 0
        End If
        chkAgree.Checked = False

        Me.Close()
    End Sub

End Class
