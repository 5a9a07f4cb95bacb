''' <summary>
''' Shows credits for the components the program uses. Two links open project pages in the default
''' browser, and one shows a license text read from the startup folder.
''' </summary>
Public Class frmCredits

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub frmCredits_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Focusing Close once the form is shown lets Enter or Space dismiss the credits at once.
        cmdClose.Focus()
    End Sub

    Private Sub KryptonLinkLabel1_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel1.LinkClicked
        Process.Start("http://epplus.codeplex.com")
    End Sub

    Private Sub linkHTMLrenderer_LinkClicked(sender As Object, e As EventArgs) Handles linkHTMLrenderer.LinkClicked
        ' The file is read with the system default encoding, and an error is thrown here if it is
        ' missing.
        MessageBox.Show(System.IO.File.ReadAllText(gInfo.StartupDir & "\htmlrenderer.license", System.Text.Encoding.Default), "HTML Renderer", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub KryptonLinkLabel2_LinkClicked(sender As Object, e As EventArgs) Handles KryptonLinkLabel2.LinkClicked
        Process.Start("https://github.com/tesseract-ocr")
    End Sub
End Class
