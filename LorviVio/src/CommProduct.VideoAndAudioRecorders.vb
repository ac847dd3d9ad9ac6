' Holds per-language product names and web links for several products, all nested inside
' CommProduct. Every function takes a language name and matches it in a Select Case against fixed
' names, such as "German" or its alias "Deutsch". A name with no case, including Nothing, falls
' through to an English or global default. The four-argument UrlPurchase builds on the
' one-argument version, ShareText inserts the localized product name into its sentence, and
' AudioRecorderPro takes both of its links from StreamingAudioRecorder rather than keeping its own
' table.
Imports System.Web

Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class CommProduct


    Partial Public Class VideoDownloadCapture


        ''' <summary>
        ''' The default link is assigned first, and a matching case overwrites it. Any name left
        ''' unmatched keeps the default, including English, an unlisted language or Nothing, which
        ''' VB compares as an empty string. For example, "German" and "Deutsch" both give the de
        ''' subdomain page, while "ChineseSimplified" gives the hk subdomain. Page slugs differ per
        ''' language, so a URL cannot be built from the subdomain alone.
        ''' </summary>
        Shared Function UrlHome(ByVal lang As String) As String
            ' Fallback home page on the product's own domain, returned for every language that has
            ' no case below.
            Dim strUri As String = "http://www.video-download-capture.example"

            Select Case lang
                Case "French"
                    strUri = "http://fr.zenvitor.example/video-download-capture.html"
                Case "German", "Deutsch"
                    strUri = "http://de.zenvitor.example/video-download-capture.html"
                Case "Italian"
                    strUri = "http://it.zenvitor.example/cattura-e-scarica-video"
                Case "Spanish"
                    strUri = "http://es.zenvitor.example/grabador-de-video"
                Case "PortugueseBrazil", "Portuguese"
                    strUri = "http://br.zenvitor.example/video-download-capture"
                Case "Japanese"
                    strUri = "http://jp.zenvitor.example/video-download-capture"
                Case "ChineseSimplified"
                    strUri = "http://hk.zenvitor.example/video-download-capture"
                Case "ChineseTraditional"
                    strUri = "http://tw.zenvitor.example/video-download-capture"

                ' The case list continues onto the next line after the comma, so both the English
                ' and the native Dutch spelling select the nl page.
                Case "Dutch",
                    "Nederlands"
                    strUri = "http://nl.zenvitor.example/video-download-capture"
                Case "Danish"
                    strUri = "http://dk.zenvitor.example/video-download-capture"
                Case "Finnish"
                    strUri = "http://fi.zenvitor.example/video-download-capture"
                Case "Hungarian"
                    strUri = "http://hu.zenvitor.example/video-letolto"

                'new add for NO. issue of windows news.
                Case "Swedish"
                    strUri = "http://se.zenvitor.example/video-download-capture"
                Case "Turkish"
                    strUri = "http://tr.zenvitor.example/video-indirici"
                Case "Polish"
                    strUri = "http://pl.zenvitor.example/video-download-capture"
                Case "Norwegian"
                    strUri = "http://no.zenvitor.example/video-download-capture"
                Case "Greek"
                    strUri = "http://gr.zenvitor.example/video-download-capture"
                Case "Czech"
                    strUri = "http://cz.zenvitor.example/video-stahovac"
            End Select

            Return strUri
        End Function

        ''' <summary>
        ''' The default here is a comparison page on the product's own domain, not a store order
        ''' page. Callers asking for an unlisted language therefore land on a different kind of page
        ''' than a listed one does. Every listed language uses the same store path and differs only
        ''' in subdomain.
        ''' </summary>
        Shared Function UrlPurchase(ByVal lang As String) As String
            Dim struri As String = "http://www.video-download-capture.example/video-download-compare"
            Select Case lang
                Case "French"
                    struri = "http://fr.zenvitor.example/store/order-video-download-capture.html"

                Case "German", "Deutsch"
                    struri = "http://de.zenvitor.example/store/order-video-download-capture.html"

                Case "Italian"
                    struri = "http://it.zenvitor.example/store/order-video-download-capture.html"
                Case "Spanish"
                    struri = "http://es.zenvitor.example/store/order-video-download-capture.html"
                Case "PortugueseBrazil", "Portuguese"
                    struri = "http://br.zenvitor.example/store/order-video-download-capture.html"
                Case "Japanese"
                    struri = "http://jp.zenvitor.example/store/order-video-download-capture.html"
                Case "ChineseSimplified"
                    struri = "http://hk.zenvitor.example/store/order-video-download-capture.html"
                Case "ChineseTraditional"
                    struri = "http://tw.zenvitor.example/store/order-video-download-capture.html"
                Case "Dutch", "Nederlands"
                    struri = "http://nl.zenvitor.example/store/order-video-download-capture.html"
                Case "Danish"
                    struri = "http://dk.zenvitor.example/store/order-video-download-capture.html"
                Case "Finnish"
                    struri = "http://fi.zenvitor.example/store/order-video-download-capture.html"
                Case "Hungarian"
                    struri = "http://hu.zenvitor.example/store/order-video-download-capture.html"

                'new add for NO. issue of windows news.
                Case "Swedish"
                    struri = "http://se.zenvitor.example/store/order-video-download-capture.html"
                Case "Turkish"
                    struri = "http://tr.zenvitor.example/store/order-video-download-capture.html"
                Case "Polish"
                    struri = "http://pl.zenvitor.example/store/order-video-download-capture.html"
                Case "Norwegian"
                    struri = "http://no.zenvitor.example/store/order-video-download-capture.html"
                Case "Greek"
                    struri = "http://gr.zenvitor.example/store/order-video-download-capture.html"
                Case "Czech"
                    struri = "http://cz.zenvitor.example/store/order-video-download-capture.html"
            End Select
            Return struri
        End Function

        ''' <summary>
        ''' Wraps the plain purchase link in an affiliate redirect only when both AffiliateID and
        ''' AffiliateName are non-blank after trimming. Otherwise it returns UrlPurchase(lang)
        ''' unchanged. Calling Trim on a Nothing argument throws a NullReferenceException. The empty
        ''' Catch absorbs it, so the plain link is returned instead of an error. versionNumber is
        ''' only formatted into the string, so Nothing there becomes an empty value.
        ''' </summary>
        Shared Function UrlPurchase(ByVal lang As String, ByVal versionNumber As String, ByVal AffiliateID As String, ByVal AffiliateName As String) As String
            ' Computed before the Try, so any failure inside it still leaves a usable plain
            ' purchase link to return.
            Dim strResult As String = UrlPurchase(lang)
            Try
                ' Both blank-checks have empty branches on purpose: they skip the wrapping and
                ' leave strResult as the plain link.
                If AffiliateID.Trim() = "" Then
                ElseIf AffiliateName.Trim() = "" Then
                Else
                    strResult = String.Format("{0}?{1}&v={2}", strResult, AffiliateName, versionNumber)
                    ' The link built above goes through Tools.UrlEncode before becoming PATH,
                    ' because its own "?" and "&" would otherwise be read as parameters of
                    ' this outer link. AffiliateID and AffiliateName are inserted here as
                    ' given.
                    strResult = String.Format("https://secure.avangate.com/affiliate.php?ACCOUNT=YOUR_ACCOUNT_ID&AFFILIATE={0}&PATH={1}&AFFSRC={2}", AffiliateID, Tools.UrlEncode(strResult), AffiliateName)
                End If
            Catch ex As Exception

            End Try

            ' Either the plain link or the wrapped one. Nothing set before a failure in the Try is
            ' undone, because strResult is only reassigned after each Format call finishes.
            Return strResult
        End Function

        ''' <summary>
        ''' Returns from inside each case instead of assigning a variable. Every localized site
        ''' shares the same "/support" path and differs only by subdomain. Case Else sends any other
        ''' name, or Nothing, to the www support page.
        ''' </summary>
        Shared Function UrlSupport(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://fr.zenvitor.example/support"
                Case "German", "Deutsch"
                    Return "http://de.zenvitor.example/support"
                Case "Italian"
                    Return "http://it.zenvitor.example/support"
                Case "Spanish"
                    Return "http://es.zenvitor.example/support"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://br.zenvitor.example/support"
                Case "ChineseSimplified"
                    Return "http://hk.zenvitor.example/support"
                Case "ChineseTraditional"
                    Return "http://tw.zenvitor.example/support"
                Case "Dutch", "Nederlands"
                    Return "http://nl.zenvitor.example/support"
                Case "Japanese"
                    Return "http://jp.zenvitor.example/support"
                Case "Danish"
                    Return "http://dk.zenvitor.example/support"
                Case "Finnish"
                    Return "http://fi.zenvitor.example/support"
                Case "Hungarian"
                    Return "http://hu.zenvitor.example/support"

                'new add for NO. issue of windows news.
                Case "Swedish"
                    Return "http://se.zenvitor.example/support"
                Case "Turkish"
                    Return "http://tr.zenvitor.example/support"
                Case "Polish"
                    Return "http://pl.zenvitor.example/support"
                Case "Norwegian"
                    Return "http://no.zenvitor.example/support"
                Case "Czech"
                    Return "http://cz.zenvitor.example/support"
                Case "Greek"
                    Return "http://gr.zenvitor.example/support"
                Case Else
                    Return "http://www.zenvitor.example/support"
            End Select
        End Function

        ''' <summary>
        ''' Covers fewer languages than the other lookups. Danish, Finnish, Swedish and the other
        ''' later-added languages get the www forum through Case Else. Forum section numbers differ
        ''' per site (f3, f6, f5, f8, f1), so each link must be kept exactly as listed.
        ''' </summary>
        Shared Function UrlForum(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://fr.zenvitor.example/forum/telecharger-la-video-f3.html"
                Case "German", "Deutsch"
                    Return "http://de.zenvitor.example/forum/video-download-software-f6.html"
                Case "Italian"
                    Return "http://it.zenvitor.example/forum/programma-di-download-video-f5.html"
                Case "Spanish"
                    Return "http://es.zenvitor.example/forum/descargador-de-video-f5.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://br.zenvitor.example/forum/programa-para-dowload-de-videos-f5.html"
                Case "Dutch", "Nederlands"
                    Return "http://nl.zenvitor.example/forum/video-download-software-f5.html"
                Case "Japanese"
                    Return "http://jp.zenvitor.example/forum/video-download-faq-f5.html"
                Case "ChineseSimplified"
                    Return "http://hk.zenvitor.example/forum/video-download-faq-f5.html"
                Case "ChineseTraditional"
                    Return "http://tw.zenvitor.example/forum/video-download-faq-f8.html"
                Case Else
                    Return "http://www.zenvitor.example/forum/video-download-faq-f1.html"
            End Select
        End Function

        ''' <summary>
        ''' The Select has only a Case Else, so the sentence stays English for every language. Only
        ''' the product name is localized, taken from VideoDownloadCapture.Name(lang) with the same
        ''' language string.
        ''' </summary>
        Shared Function ShareText(ByVal lang As String) As String
            Select Case lang
                Case Else
                    Return "Download and record online videos with " + VideoDownloadCapture.Name(lang)
            End Select
        End Function

    End Class

    ''' <summary>
    ''' Links and name for the streaming video recorder. Name and UrlHome ignore lang and return one
    ''' fixed value. Only UrlPurchase, UrlSupport and UrlForum vary by language.
    ''' </summary>
    Public Class StreamingVideoRecorder
        Shared Function Name(ByVal lang As String) As String
            ' Same string for every language, so callers get the English name even when lang names
            ' another language.
            Return "Streaming Video Recorder"
        End Function

        Shared Function UrlHome(ByVal lang As String) As String
            ' Single home page for all languages; the lang parameter is kept only so the signature
            ' matches the other products.
            Return "http://www.zenvitor.example/streaming-video-recorder.html"
        End Function

        ''' <summary>
        ''' Store order page per subdomain. There is no "ChineseSimplified" case here, unlike
        ''' VideoDownloadCapture.UrlPurchase, so that language reaches the www store through Case
        ''' Else.
        ''' </summary>
        Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://fr.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "German", "Deutsch"
                    Return "http://de.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Italian"
                    Return "http://it.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Spanish"
                    Return "http://es.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://br.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "ChineseTraditional"
                    Return "http://tw.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Dutch", "Nederlands"
                    Return "http://nl.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Japanese"
                    Return "http://jp.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Danish"
                    Return "http://dk.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Finnish"
                    Return "http://fi.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Hungarian"
                    Return "http://hu.zenvitor.example/store/order-streaming-video-recorder.html"

                'new add for NO. issue of windows news.
                Case "Swedish"
                    Return "http://se.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Turkish"
                    Return "http://tr.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Polish"
                    Return "http://pl.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Norwegian"
                    Return "http://no.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Greek"
                    Return "http://gr.zenvitor.example/store/order-streaming-video-recorder.html"
                Case "Czech"
                    Return "http://cz.zenvitor.example/store/order-streaming-video-recorder.html"
                Case Else
                    Return "http://www.zenvitor.example/store/order-streaming-video-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' Shorter table than VideoDownloadCapture.UrlSupport. Danish, Finnish, Hungarian, Swedish,
        ''' Turkish, Polish, Norwegian, Greek and Czech all fall to the www support page here.
        ''' </summary>
        Shared Function UrlSupport(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://fr.zenvitor.example/support"
                Case "German", "Deutsch"
                    Return "http://de.zenvitor.example/support"
                Case "Italian"
                    Return "http://it.zenvitor.example/support"
                Case "Spanish"
                    Return "http://es.zenvitor.example/support"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://br.zenvitor.example/support"
                Case "ChineseSimplified"
                    Return "http://hk.zenvitor.example/support"
                Case "ChineseTraditional"
                    Return "http://tw.zenvitor.example/support"
                Case "Dutch", "Nederlands"
                    Return "http://nl.zenvitor.example/support"
                Case "Japanese"
                    Return "http://jp.zenvitor.example/support"
                Case Else
                    Return "http://www.zenvitor.example/support"
            End Select
        End Function

        ''' <summary>
        ''' Holds the same table as VideoDownloadCapture.UrlForum, but as a separate copy. Editing
        ''' one table leaves the other unchanged.
        ''' </summary>
        Shared Function UrlForum(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://fr.zenvitor.example/forum/telecharger-la-video-f3.html"
                Case "German", "Deutsch"
                    Return "http://de.zenvitor.example/forum/video-download-software-f6.html"
                Case "Italian"
                    Return "http://it.zenvitor.example/forum/programma-di-download-video-f5.html"
                Case "Spanish"
                    Return "http://es.zenvitor.example/forum/descargador-de-video-f5.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://br.zenvitor.example/forum/programa-para-dowload-de-videos-f5.html"
                Case "Dutch", "Nederlands"
                    Return "http://nl.zenvitor.example/forum/video-download-software-f5.html"
                Case "Japanese"
                    Return "http://jp.zenvitor.example/forum/video-download-faq-f5.html"
                Case "ChineseSimplified"
                    Return "http://hk.zenvitor.example/forum/video-download-faq-f5.html"
                Case "ChineseTraditional"
                    Return "http://tw.zenvitor.example/forum/video-download-faq-f8.html"
                Case Else
                    Return "http://www.zenvitor.example/forum/video-download-faq-f1.html"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Localizes only the product name. Both links come from StreamingAudioRecorder, so changing
    ''' that class's tables changes where this product's links point.
    ''' </summary>
    Public Class AudioRecorderPro
        Shared Function Name(ByVal lang As String) As String
            ' Names are matched per language, and any name not listed, including Nothing, gets the
            ' English "Audio Recorder Pro".
            Select Case lang
                Case "German", "Deutsch"
                    Return "Audiorekorder Pro"
                Case "French"
                    Return "Enregistreur audio Pro"
                Case "Italian"
                    Return "Registratore Audio Pro"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de áudio Pro"
                Case "Spanish"
                    Return "Grabadora de Audio"
                Case "Japanese"
                    Return "音声録音プロ"
                Case "ChineseSimplified"
                    Return "录音精灵"
                Case "ChineseTraditional"
                    Return "錄音精靈"
                Case "Dutch", "Nederlands"
                    Return "Audiorecorder Pro"
                Case "Turkish"
                    Return "Ses Kaydedici Pro"
                Case "Hungarian"
                    Return "Hangfelvevő Pro"
                Case "Greek"
                    Return "Εγγραφέας Ήχου Pro"
                Case Else
                    Return "Audio Recorder Pro"
            End Select
        End Function

        ''' <summary>
        ''' Delegates with the same language string, so the language fallback is whatever
        ''' StreamingAudioRecorder.UrlHome does.
        ''' </summary>
        Shared Function UrlHome(lang As String) As String
            Return StreamingAudioRecorder.UrlHome(lang)
        End Function

        ''' <summary>
        ''' Delegates to StreamingAudioRecorder.UrlPurchase. This class has no affiliate overload,
        ''' so only the plain purchase link is reachable through it.
        ''' </summary>
        Shared Function UrlPurchase(lang As String) As String
            Return StreamingAudioRecorder.UrlPurchase(lang)
        End Function

    End Class

    Partial Public Class ScreenRecorderPro
        ''' <summary>
        ''' Full localized product names with the brand already included. Brand position and the
        ''' "Pro" suffix vary by language: some names put the brand last and some omit "Pro". Use
        ''' the returned string whole rather than joining the brand to it or stripping it off. Names
        ''' without a case get the English form.
        ''' </summary>
        Shared Function Name(ByVal lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "Zenvitor Bildschirmrekorder Pro"
                Case "French"
                    Return "Zenvitor Enregistreur d'écran Pro"
                Case "Italian"
                    Return "Zenvitor Registratore dello schermo Pro"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de Tela Pro da Zenvitor"
                Case "Spanish"
                    Return "Grabador de Pantalla Pro de Zenvitor"
                Case "Dutch", "Nederlands"
                    Return "Zenvitor Pro Schermrecorder"
                Case "Japanese"
                    Return "Zenvitor PC画面録画ソフト"
                Case "ChineseSimplified"
                    Return "Zenvitor录屏王"
                Case "ChineseTraditional"
                    Return "Zenvitor螢幕錄影王"
                Case "Swedish"
                    Return "Zenvitor Skärminspelare Pro"
                Case "Norwegian"
                    Return "Zenvitor Skjerm Opptaker Pro"
                Case "Danish"
                    Return "Zenvitor Skærmoptager Pro"
                Case "Finnish"
                    Return "Zenvitor Ruuduntallennin Pro"
                Case "Polish"
                    Return "Rejestrator Ekranu Zenvitor"
                Case "Turkish"
                    Return "Zenvitor Ekran Kaydedici Pro"
                Case "Hungarian"
                    Return "Zenvitor Képernyő Felvevő"
                Case "Greek"
                    Return "Εγγραφέας Οθόνης Pro της Zenvitor"
                Case "Czech"
                    Return "Zenvitor Nahrávání Obrazovky Pro"
                Case Else
                    Return "Zenvitor Screen Recorder Pro"
            End Select
        End Function

    End Class

End Class
