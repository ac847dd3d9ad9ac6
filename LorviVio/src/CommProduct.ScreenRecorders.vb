' Maps a language value to localized URLs and display text for three screen-recording products,
' each held in its own nested class of shared functions. Every function is a pure lookup: a Select
' Case on the lang string returns a fixed literal, and any unlisted value falls through to an
' English or international default. No state is kept and no call order matters.
' FreeScreenRecorder.UrlPurchase delegates to ScreenRecorderPro.UrlPurchase, and the three
' UrlForum tables hold identical entries, so an edit to one of those tables should be copied to
' the others.
Partial Public Class CommProduct

    Partial Public Class ScreenRecorderPro
        ''' <summary>
        ''' Returns the product landing page for a language, choosing the regional host and a
        ''' localized path slug for each of the eighteen language groups listed here.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            ' Select Case compares lang against each label by string equality and takes the first
            ' match. A value with different spelling, such as "english", matches no label and goes
            ' to Case Else. So does Nothing or an empty string, since no label is empty.
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/enregistreur-decran-pro"
                ' Two labels in one Case make them aliases. UrlHome("Deutsch") and
                ' UrlHome("German") both return the German page, and every function in this file
                ' keeps the same alias pairs.
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/bildschirm-aufnehmen.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/cattura-schermo"
                Case "Spanish"
                    Return "http://www.zenvitor.es/grabador-de-pantalla"
                ' Both Portuguese values resolve to the Brazilian site here and in every other
                ' table in the file, so European Portuguese has no separate page.
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/gravador-de-tela"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/screen-recorder"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/screen-recorder"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/screen-recorder"
                Case "Swedish"
                    Return "http://www.zenvitor.se/skarminspelare-pro"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/skjerm-opptaker"
                Case "Danish"
                    Return "http://www.zenvitor.dk/skaermoptager-pro"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/ruuduntallennin-pro"
                Case "Polish"
                    Return "http://www.zenvitor.pl/rejestrator-ekranu"
                Case "Turkish"
                    ' Turkish uses the host zenvitor-tr.com rather than a country-code domain, and
                    ' every Turkish entry in the file follows that host.
                    Return "http://www.zenvitor-tr.com/ekran-kaydedici-pro"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/kepernyo-felvevo"
                Case "Czech"
                    Return "http://www.zenvitor.cz/nahravani-obrazovky-pro"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/gratis-desktop-schermrecorder"
                Case "Greek"
                    Return "http://www.zenvitor.gr/screen-recorder-pro"
                ' Any language not listed above, including English, gets the international English
                ' landing page.
                Case Else
                    Return "http://www.zenvitor.com/screen-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' Returns the order page for the same eighteen language groups as UrlHome. Only the host
        ''' changes between cases; every regional entry uses the same store path.
        ''' FreeScreenRecorder.UrlPurchase calls this function, so an edit here also changes the
        ''' free product's purchase link.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-screen-recorder.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-screen-recorder.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-screen-recorder.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-screen-recorder.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-screen-recorder.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-screen-recorder.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-screen-recorder.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-screen-recorder.html"
                ' The Dutch case sits in a different position than in UrlHome. Order has no effect
                ' on the result because no label appears twice in the Select Case.
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-screen-recorder.html"
                Case "Swedish"
                    Return "http://www.zenvitor.se/store/order-screen-recorder.html"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/store/order-screen-recorder.html"
                Case "Danish"
                    Return "http://www.zenvitor.dk/store/order-screen-recorder.html"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/store/order-screen-recorder.html"
                Case "Polish"
                    Return "http://www.zenvitor.pl/store/order-screen-recorder.html"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/store/order-screen-recorder.html"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/store/order-screen-recorder.html"
                Case "Czech"
                    Return "http://www.zenvitor.cz/store/order-screen-recorder.html"
                Case "Greek"
                    Return "http://www.zenvitor.gr/store/order-screen-recorder.html"
                ' Unlisted languages are sent to the order page on the international host.
                Case Else
                    Return "http://www.zenvitor.com/store/order-screen-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' Returns the advertising name in the user's language. Japanese, Czech and Dutch have no
        ''' case here, so for those languages this returns the English default even though UrlHome
        ''' and UrlPurchase have entries for them. For example, AdsName("Japanese") returns "Try
        ''' Screen Recorder Pro".
        ''' </summary>
        Public Shared Function AdsName(lang As String) As String
            Select Case lang
                Case "French"
                    Return "Enregistreur d'écran de Pro"
                Case "German", "Deutsch"
                    Return "Teste Bildschirmaufnahme Pro"
                Case "Italian"
                    Return "Cattura Schermo Pro"
                Case "Spanish"
                    Return "Grabador de Pantalla Pro"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de Tela Pro"
                ' The Chinese strings are stored directly in the source, so the file has to be
                ' saved and compiled with an encoding that keeps these characters.
                Case "ChineseSimplified"
                    Return "屏幕录像高级版"
                Case "ChineseTraditional"
                    Return "螢幕錄像高級版"
                Case "Swedish"
                    Return "Skärminspelare Pro"
                Case "Norwegian"
                    Return "Skjerm Opptaker Pro"
                Case "Danish"
                    Return "Skærmoptager Pro"
                Case "Finnish"
                    Return "Ruuduntallennin Pro"
                Case "Polish"
                    Return "Rejestrator Ekranu"
                Case "Turkish"
                    Return "Ekran Kaydedici Pro"
                Case "Hungarian"
                    Return "Képernyő Felvevő"
                Case "Greek"
                    Return "Εγγραφέας Οθόνης Pro"
                ' This English text is returned for every language without a case above, including
                ' English itself.
                Case Else
                    Return "Try Screen Recorder Pro"
            End Select
        End Function

        ''' <summary>
        ''' Returns one fixed English sentence whatever lang is passed, so every locale shares the
        ''' same text.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Smart Screen Recorder - Record computer screen, desktop activities and webcam with audio."
        End Function

        ''' <summary>
        ''' Returns the support forum page. Only nine language groups have a localized forum, and
        ''' all other languages, including Swedish, Polish and Greek, fall to the English forum. The
        ''' table matches ScreenRecordingSuite.UrlForum and FreeScreenRecorder.UrlForum entry for
        ''' entry.
        ''' </summary>
        Public Shared Function UrlForum(lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/forum/bildschirmaufnahme-f4.html"
                Case "French"
                    Return "http://www.zenvitor.fr/forum/capture-decran-pc-f5.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/forum/screen-video-capture-f4.html"
                Case "Italian"
                    ' Some forum entries have no www prefix on the host, and this form is repeated
                    ' in the other two forum tables.
                    Return "http://zenvitor.it/forum/registrazione-di-screen-video-f4.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/forum/grabador-de-pantalla-f4.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://zenvitor.com.br/forum/captura-de-tela-em-video-f4.html"
                Case "Dutch", "Nederlands"
                    Return "http://zenvitor.nl/forum/scherm-video-opname-f4.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/forum/screen-video-capture-f4.html"
                Case "ChineseTraditional"
                    Return "http://zenvitor.tw/forum/screen-video-capture-f7.html"
                ' Fallback for every language outside the nine listed groups.
                Case Else
                    Return "http://www.zenvitor.com/forum/screen-video-capture-f6.html"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Lookup functions for the suite product. This class uses the suite's own site for its
    ''' defaults and relies on regional store hosts only for the languages listed in UrlPurchase.
    ''' </summary>
    Public Class ScreenRecordingSuite
        ''' <summary>
        ''' Returns the same English product name for every lang value.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Return "Screen Recording Suite"
        End Function

        ''' <summary>
        ''' Returns one landing page for every language, so callers get no localized home page for
        ''' this product.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Return "http://www.suite-product.example"
        End Function

        ''' <summary>
        ''' Returns the order page for the suite. Seven language groups get a suite order page on
        ''' their regional host. Every other language, including Swedish, Turkish and Greek, gets
        ''' the purchase page on the suite's own site.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-screen-recording-suite.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-screen-recording-suite.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-screen-recording-suite.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-screen-recording-suite.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-screen-recording-suite.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-screen-recording-suite.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-screen-recording-suite.html"
                ' The two Chinese cases return the same order pages that
                ' ScreenRecorderPro.UrlPurchase returns for these languages, not suite-named
                ' pages. Keep this in mind when changing either table.
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-screen-recorder.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-screen-recorder.html"
                ' Default order page on the suite's own site, used for English and every language
                ' not matched above.
                Case Else
                    Return "http://www.suite-product.example/purchase"
            End Select
        End Function

        ''' <summary>
        ''' Returns one support page for every language. It is the only support lookup in this file,
        ''' and the other two product classes have no UrlSupport function.
        ''' </summary>
        Public Shared Function UrlSupport(lang As String) As String
            Return "http://www.suite-product.example/support"
        End Function

        ''' <summary>
        ''' Returns the same fixed sentence as the other two ShareText functions, for any lang.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Smart Screen Recorder - Record computer screen, desktop activities and webcam with audio."
        End Function

        ''' <summary>
        ''' Same nine language groups and URLs as ScreenRecorderPro.UrlForum, listed in a different
        ''' order. Order does not change any result.
        ''' </summary>
        Public Shared Function UrlForum(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/forum/capture-decran-pc-f5.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/forum/bildschirmaufnahme-f4.html"
                Case "Italian"
                    Return "http://zenvitor.it/forum/registrazione-di-screen-video-f4.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/forum/grabador-de-pantalla-f4.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://zenvitor.com.br/forum/captura-de-tela-em-video-f4.html"
                Case "Dutch", "Nederlands"
                    Return "http://zenvitor.nl/forum/scherm-video-opname-f4.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/forum/screen-video-capture-f4.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/forum/screen-video-capture-f4.html"
                Case "ChineseTraditional"
                    Return "http://zenvitor.tw/forum/screen-video-capture-f7.html"
                Case Else
                    Return "http://www.zenvitor.com/forum/screen-video-capture-f6.html"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Lookup functions for the free product. Its name and home page are localized for the same
    ''' eighteen language groups as ScreenRecorderPro.UrlHome, while its purchase link reuses the
    ''' Pro table.
    ''' </summary>
    Public Class FreeScreenRecorder
        ''' <summary>
        ''' Returns the localized product name, with the brand word placed where the language puts
        ''' it. Most entries lead with the brand, but the Portuguese, Spanish, Polish and Greek
        ''' names put it at the end, so callers should not try to split the brand off by position.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "Zenvitor kostenloser Bildschirmrekorder"
                Case "French"
                    Return "Zenvitor Enregistreur d'écran gratuit"
                Case "Italian"
                    Return "Zenvitor Registratore gratuito dello schermo"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de Tela Grátis da Zenvitor"
                Case "Spanish"
                    Return "Grabador de Pantalla Gratis de Zenvitor"
                Case "Japanese"
                    ' The Japanese and Chinese names join the brand and the localized text with no
                    ' space between them.
                    Return "Zenvitorフリースクリーン録画ソフト"
                Case "ChineseSimplified"
                    Return "Zenvitor免费录屏精灵"
                Case "ChineseTraditional"
                    Return "Zenvitor螢幕錄影免費版"
                Case "Dutch", "Nederlands"
                    Return "Zenvitor Gratis Schermrecorder"
                Case "Swedish"
                    Return "Zenvitor Gratis Skärminspelare"
                Case "Norwegian"
                    Return "Zenvitor Gratis Skjermopptaker"
                Case "Danish"
                    Return "Zenvitor Gratis Skærmoptager"
                Case "Finnish"
                    Return "Zenvitor Ilmainen Näytön Tallennin"
                Case "Polish"
                    Return "Darmowy Rejestrator Ekranu Zenvitor"
                Case "Turkish"
                    Return "Zenvitor Ücretsiz Ekran Kaydedici"
                Case "Hungarian"
                    Return "Zenvitor Ingyenes Képernyőrögzítő"
                Case "Czech"
                    Return "Zenvitor Nahrávání Obrazovky Zdarma"
                Case "Greek"
                    Return "Δωρεάν Εγγραφέας Οθόνης της Zenvitor"
                Case Else
                    Return "Zenvitor Free Screen Recorder"
            End Select
        End Function

        ''' <summary>
        ''' Returns the free product's landing page. The language groups match
        ''' ScreenRecorderPro.UrlHome, but the slugs differ. For example, the Greek entry uses an
        ''' English slug on the Greek host, not a Greek one.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/zenvitor-enregistreur-decran-gratuit"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/kostenloser-online-bildschirm-recorder"
                Case "Italian"
                    Return "http://www.zenvitor.it/registratore-gratuito-online-dello-schermo"
                Case "Spanish"
                    Return "http://www.zenvitor.es/grabador-de-pantalla-gratis"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/free-online-screen-recorder"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/gravador-de-tela-gratis"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/online-screen-recorder"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/free-online-screen-recorder"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/free-online-screen-recorder"
                Case "Swedish"
                    Return "http://www.zenvitor.se/gratis-online-skarminspelare"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/gratis-online-skjermopptaker"
                Case "Danish"
                    Return "http://www.zenvitor.dk/gratis-online-skaermoptager"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/ilmainen-online-nayton-tallennin"
                Case "Polish"
                    Return "http://www.zenvitor.pl/darmowy-rejestrator-ekranu"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/ucretsiz-ekran-kaydedici"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/ingyenes-online-kepernyorogzito"
                Case "Czech"
                    Return "http://www.zenvitor.cz/nahravani-obrazovky-online-zdarma"
                Case "Greek"
                    Return "http://www.zenvitor.gr/free-online-screen-recorder"
                ' English and all unlisted languages get the international free-product page.
                Case Else
                    Return "http://www.zenvitor.com/free-online-screen-recorder"
            End Select
        End Function

        ''' <summary>
        ''' Delegates to ScreenRecorderPro.UrlPurchase, so the free product's purchase link is the
        ''' Pro order page for the same language. For example, "Polish" resolves to the Polish store
        ''' host through the Pro table.
        ''' </summary>
        Public Shared Function UrlPurchase(lang As String) As String
            Return ScreenRecorderPro.UrlPurchase(lang)
        End Function

        ''' <summary>
        ''' Returns the same fixed sentence as the other ShareText functions, for any lang.
        ''' </summary>
        Public Shared Function ShareText(lang As String) As String
            Return "Smart Screen Recorder - Record computer screen, desktop activities and webcam with audio."
        End Function

        ''' <summary>
        ''' Third copy of the forum table: same nine language groups and URLs as the Pro and suite
        ''' versions, with the English forum as the default.
        ''' </summary>
        Public Shared Function UrlForum(lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/forum/bildschirmaufnahme-f4.html"
                Case "French"
                    Return "http://www.zenvitor.fr/forum/capture-decran-pc-f5.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/forum/screen-video-capture-f4.html"
                Case "Italian"
                    Return "http://zenvitor.it/forum/registrazione-di-screen-video-f4.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/forum/grabador-de-pantalla-f4.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://zenvitor.com.br/forum/captura-de-tela-em-video-f4.html"
                Case "Dutch", "Nederlands"
                    Return "http://zenvitor.nl/forum/scherm-video-opname-f4.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/forum/screen-video-capture-f4.html"
                Case "ChineseTraditional"
                    Return "http://zenvitor.tw/forum/screen-video-capture-f7.html"
                Case Else
                    Return "http://www.zenvitor.com/forum/screen-video-capture-f6.html"
            End Select
        End Function
    End Class

End Class
