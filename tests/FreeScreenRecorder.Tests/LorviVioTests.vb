Imports LorviVio

''' <summary>The rules LorviVio's language lookups, copyright, feed addresses and store links rest on.</summary>
Public Class LorviVioTests
    ''' <summary>
    ''' These codes are round-tripped through the language name and back.
    ''' </summary>
    Private Shared ReadOnly Codes As String() = {"fr", "de", "it", "es", "pt", "nl", "jp", "hk", "tw", "cz", "dk", "fi", "gr", "hu", "no", "pl", "se", "tr"}

    <Fact>
    Public Sub LanguageCodesAndNamesGoBothWays()
        For Each code As String In Codes
            ' Every code must map to a name that maps back to the same code.
            Assert.Equal(code, CommLanguage.getLangCode(CommLanguage.getLangName(code)))
            ' Copyright takes a code or a name alike.
            Assert.Equal(CommProduct.Copyright(CommLanguage.getLangName(code)), CommProduct.Copyright(code))
        Next
        ' Both codes of Simplified Chinese give one name, which goes back to "hk".
        Assert.Equal("ChineseSimplified", CommLanguage.getLangName("zh"))
        ' "zh" and "hk" both map to ChineseSimplified, and the reverse lookup gives "hk".
        Assert.Equal("hk", CommLanguage.getLangCode(CommLanguage.getLangName("zh")))
        Assert.Equal("pt", CommLanguage.getLangCode("Portuguese"))
        ' getLangCode accepts both the English name ("Portuguese") and the native name
        ' ("Nederlands").
        Assert.Equal("nl", CommLanguage.getLangCode("Nederlands"))
        ' An unknown code falls back to English.
        Assert.Equal("English", CommLanguage.getLangName("xx"))
        Assert.Equal("en", CommLanguage.getLangCode("English"))
    End Sub

    <Fact>
    Public Sub EachProductHasItsOwnPageAndNameInEveryLanguage()
        For Each code As String In Codes
            ' In every language, the free and the pro capture products have different home pages.
            Assert.NotEqual(CommProduct.FreeScreenCapture.UrlHome(code), CommProduct.ScreenCapturePro.UrlHome(code))
        Next
        Assert.Equal("Zenvitor Správce Telefonu", CommProduct.ZenvitorPhoneManager.Name("Czech"))
        ' A product name looks the same up by language name or by code.
        Assert.Equal(CommProduct.ZenvitorPhoneManager.Name("Czech"), CommProduct.ZenvitorPhoneManager.Name("cz"))
    End Sub

    <Theory>
    <InlineData("French", "Copyright(C) {0} Zenvitor Ltd.  Tous droits réservés.")>
    <InlineData("hk", "Copyright(C) {0} Zenvitor Ltd.  版权所有.")>
    <InlineData("English", "Copyright(C) {0} Zenvitor Ltd. All Rights Reserved")>
    <InlineData("", "Copyright(C) {0} Zenvitor Ltd. All Rights Reserved")>
    Public Sub CopyrightHasThisYearAndFallsBackToEnglish(ByVal lang As String, ByVal text As String)
        ' The year comes from the current date. An empty language falls back to the English text.
        Assert.Equal(String.Format(text, Now.Year), CommProduct.Copyright(lang))
    End Sub

    <Fact>
    Public Sub FeedAddressesComeFromTheAppName()
        ' The app name is lowercased with spaces turned into hyphens. The second argument adds
        ' "-v2" to the feed name.
        Assert.Equal("http://support.zenvitor.com/update/free-screen-recorder.xml", CommProduct.getUpdateUrl("Free Screen Recorder"))
        Assert.Equal("http://support.zenvitor.com/update/free-screen-recorder-v2.xml", CommProduct.getUpdateUrl("Free Screen Recorder", True))
        Assert.Equal("http://support.zenvitor.com/news/free-screen-recorder.xml", CommProduct.getNewsUrl("Free Screen Recorder"))
    End Sub

    <Fact>
    Public Sub AffiliateLinkWrapsTheStoreLinkOnlyWithAnAffiliate()
        Dim store As String = CommProduct.VideoDownloadCapture.UrlPurchase("French")
        Assert.Equal("http://fr.zenvitor.example/store/order-video-download-capture.html", store)
        ' A blank or missing affiliate, or an empty source, gives the plain store link.
        Assert.Equal(store, CommProduct.VideoDownloadCapture.UrlPurchase("French", "1.0", " ", "partner"))
        Assert.Equal(store, CommProduct.VideoDownloadCapture.UrlPurchase("French", "1.0", "12345", ""))
        Assert.Equal(store, CommProduct.VideoDownloadCapture.UrlPurchase("French", "1.0", Nothing, "partner"))
        ' With both affiliate and source set, PATH is the store link with "?partner&v=1.0" added
        ' and URL-encoded using lowercase hex (":" becomes %3a, "/" becomes %2f). AFFILIATE and
        ' AFFSRC carry the two values.
        Assert.Equal("https://secure.avangate.com/affiliate.php?ACCOUNT=YOUR_ACCOUNT_ID&AFFILIATE=12345" &
                     "&PATH=http%3a%2f%2ffr.zenvitor.example%2fstore%2forder-video-download-capture.html%3fpartner%26v%3d1.0&AFFSRC=partner",
                     CommProduct.VideoDownloadCapture.UrlPurchase("French", "1.0", "12345", "partner"))
    End Sub

    <Fact>
    Public Sub PurchaseBenefitsAreEmptyForAnUnknownLanguage()
        ' An unknown language gives an empty list.
        Assert.Empty(CommLanguage.PurchaseBenefits.getLang("Klingon"))
        ' With no argument the English list is returned, and the language name is matched
        ' regardless of case.
        Assert.Equal(CommLanguage.PurchaseBenefits.getLang().ToArray(), CommLanguage.PurchaseBenefits.getLang("ENGLISH").ToArray())
    End Sub
End Class
