Imports Xunit

Public Class CertificateTests

    <Fact>
    Public Sub NewCertificateIsAFourteenDayTrialOfEveryProduct()
        ' A fresh certificate is a trial with 14 days left, and all three product licences read
        ' Full.
        Dim certificate As New Certificate
        Assert.Equal(14, certificate.Remaining())
        Assert.False(certificate.IsExpired())
        Assert.Equal(" - LanmeRel TRIAL [14 Days Remaining]", certificate.TitleExtension())
        Assert.Equal({"Full", "Full", "Full"}, {certificate.FootyEditLicense(), certificate.FootyStatLicense(), certificate.InterchangeLicense()})
    End Sub

    <Fact>
    Public Sub PastExpiryDateExpiresEveryProduct()
        ' An expiry date in the past makes Remaining 0 rather than a negative count, and it
        ' expires every product at once.
        Dim certificate As New Certificate With {.ExpiryDate = "01/01/2020"}
        Assert.Equal(0, certificate.Remaining())
        Assert.True(certificate.IsExpired())
        Assert.True(certificate.FootyEditIsExpired())
        Assert.True(certificate.FootyStatIsExpired())
        Assert.True(certificate.InterchangeIsExpired())
        Assert.Equal(" - LanmeRel TRIAL [EXPIRED]", certificate.TitleExtension())
    End Sub

    <Fact>
    Public Sub TitleExtensionOfActivationAndUnreadableDates()
        ' With the trial off and activation required, the suffix reports NOT ACTIVATED until
        ' ActivatedFlag is set, and then it drops to the bare name.
        Dim certificate As New Certificate With {.TrialFlag = False, .ActivationRequiredFlag = True}
        Assert.Equal(" - LanmeRel [NOT ACTIVATED]", certificate.TitleExtension())
        certificate.ActivatedFlag = True
        Assert.Equal(" - LanmeRel", certificate.TitleExtension())
        ' An expiry written as "2020-01-01" instead of the slash form gives the bare suffix, with
        ' neither TRIAL nor EXPIRED.
        Dim trial As New Certificate With {.ExpiryDate = "2020-01-01"}
        Assert.Equal(" - LanmeRel", trial.TitleExtension())
    End Sub

    <Theory>
    <InlineData(1, "Lite", True)>
    <InlineData(2, "Full", True)>
    <InlineData(3, "N/A", True)>
    <InlineData(0, "N/A", False)>
    Public Sub LicenceTextAndFlagFollowTheProductType(type As Integer, licence As String, flag As Boolean)
        ' Type 1 reads Lite and type 2 reads Full. Types 3 and 0 both read N/A, but only type 0
        ' clears the product flag.
        Dim certificate As New Certificate With {.TrialFlag = False, .FootyEditType = type, .FootyStatType = type, .InterchangeType = type}
        Assert.Equal({licence, licence, licence}, {certificate.FootyEditLicense(), certificate.FootyStatLicense(), certificate.InterchangeLicense()})
        Assert.Equal({flag, flag, flag}, {certificate.FootyEditFlag(), certificate.FootyStatFlag(), certificate.InterchangeFlag()})
        ' Turning the trial on sets every product flag, even for the type-0 row.
        certificate.TrialFlag = True
        Assert.True(certificate.FootyEditFlag() And certificate.FootyStatFlag() And certificate.InterchangeFlag())
    End Sub

End Class
