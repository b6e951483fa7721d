Imports SBBase

Public Class frmPromptForLicenceInfo
    ''' <summary>Every text the form shows, in the user's language.</summary>
    Public Structure FormLangStrings
        Public CancelBtn As String
        Public CRN As String
        Public CRNDesc As String
        Public CRNRequired As String
        Public FormInstr As String
        Public FormText As String
        Public GetLicBtn As String
        Public NameRequired As String
        Public PCName As String
        Public PCNameDesc As String
        Public PCNameRequired As String
        Public YourName As String
        Public YourNameDesc As String
    End Structure

    Public LangStrings As FormLangStrings

    Private Sub frmPromptForLicenceInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = LangStrings.FormText
        lblInstr.Text = LangStrings.FormInstr
        lblYourName.Text = LangStrings.YourName
        lblYourNameDesc.Text = LangStrings.YourNameDesc
        lblPCName.Text = LangStrings.PCName
        lblPCNameDesc.Text = LangStrings.PCNameDesc
        lblCRN.Text = LangStrings.CRN
        lblCRNDesc.Text = LangStrings.CRNDesc
        btnGetLic.Text = LangStrings.GetLicBtn
        btnCancel.Text = LangStrings.CancelBtn
    End Sub

    ''' <summary>
    ''' Name, PC name and CRN are each required: the first one left empty shows its text and the
    ''' form stays open. With all three, they are handed on and the form closes.
    ''' </summary>
    Private Sub btnGetLic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetLic.Click
        If txtName.Text.Length = 0 Then
            lblRequired.Text = LangStrings.NameRequired
        ElseIf txtPCName.Text.Length = 0 Then
            lblRequired.Text = LangStrings.PCNameRequired
        ElseIf txtCRN.Text.Length = 0 Then
            lblRequired.Text = LangStrings.CRNRequired
        Else
            LicenceName = txtName.Text
            LicenceComputerName = txtPCName.Text
            LicenceCRN = txtCRN.Text
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
