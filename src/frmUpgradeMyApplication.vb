Imports System.Diagnostics

Public Class frmUpgradeMyApplication

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Opens the site address from resources with the default handler; a failure to start it is
    ''' ignored.
    ''' </summary>
    Private Sub llblinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start(My.Resources.ApplicatioNWebSiteURL)
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' Starts a mailto link so the default mail client opens a licence request; errors are ignored.
    ''' </summary>
    Private Sub llblinkLabelEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        Try
            Process.Start("mailto:info@vendor.example?subject=Licence request &body= ")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Setting DialogResult to Yes closes a modally shown form; if Process.Start throws, it is
    ''' never set and the form stays open.
    ''' </summary>
    Private Sub btnGetLicence_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Process.Start(My.Resources.ApplicationWebSiteEditionsAll)
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Catch
        End Try
    End Sub


End Class
