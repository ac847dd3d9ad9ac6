' Maps a language key to the display name, ad title, home page, store page, forum page and share
' sentence of several products, with one nested class per product. Every member is a Shared
' function, so no instance is created, no state is shared and calls can come in any order. Most
' functions are a single Select Case that returns a fixed literal. Any key that no Case lists
' falls to Case Else and gets the English text or the default site, and that includes an empty
' string or Nothing. The key sets differ between products and even between functions of one
' product, so the same key can be localized in one call and fall back to English in the next.
Partial Public Class CommProduct

    Partial Public Class FreeAudioRecorder
        ''' <summary>
        ''' Returns the full product title for a language key, in most languages with the brand word
        ''' included. ShareText below builds its sentence from this result, so any change to these
        ''' strings also changes the share text. AdsName holds a parallel table, so a new language
        ''' should be added to both.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            ' Matching is a plain string comparison of the whole key under the project's Option
            ' Compare setting. Nothing trims or splits the key, so a key like "German " with a
            ' trailing space falls to Case Else and gets the English title.
            Select Case lang
                ' Both the English key and the native spelling are listed here, and likewise for
                ' Dutch further down, so callers may pass either form and get the same text.
                Case "German", "Deutsch"
                    Return "Zenvitor Gratis - Audiorekorder"
                Case "French"
                    Return "Zenvitor Enregistreur audio gratuit"
                Case "Italian"
                    Return "Zenvitor Registratore Audio Gratuito"
                ' "Portuguese" shares the Brazilian text, so there is no separate European
                ' Portuguese entry anywhere in this class.
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de Áudio Grátis"
                Case "Spanish"
                    Return "Grabadora de Audio Gratis"
                Case "Japanese"
                    Return "Zenvitor フリー音声録音ソフト"
                Case "ChineseSimplified"
                    Return "Zenvitor免费录音机"
                Case "ChineseTraditional"
                    Return "Zenvitor免費錄音機"
                Case "Dutch", "Nederlands"
                    Return "Zenvitor Gratis Audiorecorder"
                Case "Swedish"
                    Return "Zenvitor Gratis Online Ljudinspelare"
                Case "Norwegian"
                    Return "Zenvitor Gratis Online Lydopptaker"
                Case "Danish"
                    Return "Zenvitor Gratis Online Lydoptager"
                Case "Finnish"
                    Return "Zenvitor Ilmainen Online Äänentallennin"
                Case "Polish"
                    Return "Darmowy Rejestrator Dźwięku Zenvitor"
                Case "Turkish"
                    Return "Zenvitor Ücretsiz Ses Kaydedici"
                Case "Hungarian"
                    Return "Zenvitor Ingyen Hangfelvevő Online"
                Case "Czech"
                    Return "Zenvitor Online Záznamník Zvuku Zdarma"
                Case "Greek"
                    Return "Δωρεάν Online Εγγραφέας Ήχου της Brilerio"
                ' The English title covers every unlisted key, including Nothing, which VB
                ' compares as an empty string and which therefore matches no Case above. Through
                ' ShareText, this is also the name embedded in the share sentence for those keys.
                Case Else
                    Return "Zenvitor Free Audio Recorder"
            End Select
        End Function

        ''' <summary>
        ''' Lists the same keys in the same order as Name, and for most of them returns Name's text
        ''' with the brand wording removed. For example, "Japanese" gives Name's Japanese string
        ''' without its leading brand word. For Portuguese and Spanish the two functions return
        ''' identical text, because Name already has no brand word for those keys.
        ''' </summary>
        Public Shared Function AdsName(ByVal lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "Gratis - Audiorekorder"
                Case "French"
                    Return "Enregistreur audio gratuit"
                Case "Italian"
                    Return "Registratore Audio Gratuito"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Gravador de Áudio Grátis"
                Case "Spanish"
                    Return "Grabadora de Audio Gratis"
                Case "Japanese"
                    Return "フリー音声録音ソフト"
                Case "ChineseSimplified"
                    Return "免费录音机"
                Case "ChineseTraditional"
                    Return "免費錄音機"
                Case "Dutch", "Nederlands"
                    Return "Gratis Audiorecorder"
                Case "Swedish"
                    Return "Gratis Online Ljudinspelare"
                Case "Norwegian"
                    Return "Gratis Online Lydopptaker"
                Case "Danish"
                    Return "Gratis Online Lydoptager"
                Case "Finnish"
                    Return "Ilmainen Online Äänentallennin"
                Case "Polish"
                    Return "Darmowy Rejestrator Dźwięku"
                Case "Turkish"
                    Return "Ücretsiz Ses Kaydedici"
                Case "Hungarian"
                    Return "Ingyen Hangfelvevő Online"
                Case "Czech"
                    Return "Záznamník Zvuku Zdarma"
                Case "Greek"
                    Return "Δωρεάν Online Εγγραφέας Ήχου"
                Case Else
                    Return "Free Audio Recorder"
            End Select
        End Function

        ''' <summary>
        ''' Each localized key picks its own country site together with a path in that language. The
        ''' Case order differs from Name, but every key appears only once, so the order does not
        ''' change any result. "Turkish" points to a separate host rather than a country-code one,
        ''' and UrlPurchase uses that same host.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/enregistreur-audio-en-ligne"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/online-audio-recorder"
                Case "Italian"
                    Return "http://www.zenvitor.it/registratore-audio-gratuito-online"
                Case "Spanish"
                    Return "http://www.zenvitor.es/grabador-de-audio-gratis"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/gravador-de-audio-online-gratis"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/gratis-online-audio-recorder"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/free-audio-recorder-online"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/free-audio-recorder-online"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/free-audio-recorder-online"
                Case "Swedish"
                    Return "http://www.zenvitor.se/gratis-online-ljudinspelare"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/gratis-online-lydopptaker"
                Case "Danish"
                    Return "http://www.zenvitor.dk/gratis-online-lydoptager"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/ilmainen-online-aanentallennin"
                Case "Polish"
                    Return "http://www.zenvitor.pl/darmowy-rejestrator-dzwieku"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/ucretsiz-cevrimici-ses-kaydedici"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/ingyen-hangfelvevo-online"
                Case "Czech"
                    Return "http://www.zenvitor.cz/online-zaznamnik-zvuku-zdarma"
                Case "Greek"
                    Return "http://www.zenvitor.gr/free-audio-recorder-online"
                Case Else
                    Return "http://www.zenvitor.com/free-audio-recorder-online"
            End Select
        End Function

        ''' <summary>
        ''' For every key the host matches the one UrlHome returns, and the store path after it is
        ''' the same string in all branches. For example, "Polish" gives the Polish country host
        ''' followed by the shared order page. Adding a language here without adding it to UrlHome,
        ''' or the other way round, would send a user to two different sites.
        ''' </summary>
        Public Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-streaming-audio-recorder.html"
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/store/order-streaming-audio-recorder.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-streaming-audio-recorder.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-streaming-audio-recorder.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-streaming-audio-recorder.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-streaming-audio-recorder.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-streaming-audio-recorder.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-streaming-audio-recorder.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-streaming-audio-recorder.html"
                Case "Swedish"
                    Return "http://www.zenvitor.se/store/order-streaming-audio-recorder.html"
                Case "Norwegian"
                    Return "http://www.zenvitor.no/store/order-streaming-audio-recorder.html"
                Case "Danish"
                    Return "http://www.zenvitor.dk/store/order-streaming-audio-recorder.html"
                Case "Finnish"
                    Return "http://www.zenvitor.fi/store/order-streaming-audio-recorder.html"
                Case "Polish"
                    Return "http://www.zenvitor.pl/store/order-streaming-audio-recorder.html"
                Case "Turkish"
                    Return "http://www.zenvitor-tr.com/store/order-streaming-audio-recorder.html"
                Case "Hungarian"
                    Return "http://www.zenvitor.hu/store/order-streaming-audio-recorder.html"
                Case "Czech"
                    Return "http://www.zenvitor.cz/store/order-streaming-audio-recorder.html"
                Case "Greek"
                    Return "http://www.zenvitor.gr/store/order-streaming-audio-recorder.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-streaming-audio-recorder.html"
            End Select
        End Function

        ''' <summary>
        ''' Only the product name is localized; the sentence around it is always English. For
        ''' example, "French" gives "Listen and record radio with Zenvitor Enregistreur audio
        ''' gratuit", and an unknown lang gives "Listen and record radio with Zenvitor Free Audio
        ''' Recorder".
        ''' </summary>
        Public Shared Function ShareText(ByVal lang As String) As String
            Return "Listen and record radio with " & Name(lang)
        End Function

        Public Shared Function UrlForum(ByVal lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "http://www.zenvitor.de/forum/streaming-sounds-aufnehmen-f7.html"
                Case "French"
                    Return "http://www.zenvitor.fr/forum/telecharger-des-fichiers-audio-f4.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/forum/audio-recorder-faq-f6.html"
                Case "Italian"
                    Return "http://zenvitor.it/forum/registrazione-di-audio-in-streaming-f6.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/forum/grabador-de-audio-f6.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://zenvitor.com.br/forum/gravacao-do-streaming-de-audio-f6.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/forum/audio-recorder-faq-f6.html"
                Case "ChineseTraditional"
                    Return "http://zenvitor.tw/forum/audio-recorder-faq-f9.html"
                Case "Dutch", "Nederlands"
                    Return "http://zenvitor.nl/forum/streaming-audio-opnemen-f6.html"
                Case Else
                    Return "http://www.zenvitor.com/forum/audio-recorder-faq-f3.html"
            End Select
        End Function

    End Class


    ''' <summary>
    ''' This class is not Partial, and it matches "German" but not "Deutsch". A caller that passes
    ''' "Deutsch" therefore gets the English name and default URLs here, even though the audio
    ''' recorder class localizes that key.
    ''' </summary>
    Public Class FreeYouTubeDownloader
        ''' <summary>
        ''' Localizes ten Case groups, including Czech. Languages such as Swedish or Greek, which
        ''' the audio recorder handles, fall to the English title here.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "Zenvitor Téléchargeur YouTube Gratuit"
                Case "German"
                    Return "Zenvitor YouTube Downloader Kostenlos"
                Case "Italian"
                    Return "ZenviTor Scarica YouTube Gratis"
                Case "Spanish"
                    Return "Downloader para YouTube Gratis"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Downloader para YouTube Grátis"
                Case "Dutch", "Nederlands"
                    Return "Zenvitor Gratis YouTube Downloader"
                Case "Japanese"
                    Return "Zenvitor Youtube無料ダウンローダ"
                Case "ChineseSimplified"
                    Return "Zenvitor免费YouTube下载精灵"
                Case "ChineseTraditional"
                    Return "Zenvitor免費YouTube下載軟體"
                Case "Czech"
                    Return "Bezplatný Stahovač Videí"
                Case Else
                    Return "Zenvitor Free YouTube Downloader"
            End Select
        End Function

        ''' <summary>
        ''' Lists the same keys as Name, so every localized name has a matching local home page.
        ''' Czech is included, unlike in UrlPurchase below.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/telechargeur-video-gratuit"
                Case "German"
                    Return "http://www.zenvitor.de/youtube-downloader-kostenlos"
                Case "Italian"
                    Return "http://www.zenvitor.it/downloader-youtube-online-gratuito"
                Case "Spanish"
                    Return "http://www.zenvitor.es/descargador-de-videos-gratis"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/programa-online-para-baixar-videos"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/gratis-youtube-downloader"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/online-video-downloader"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/online-video-downloader"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/online-video-downloader"
                Case "Czech"
                    Return "http://www.zenvitor.cz/bezplatny-stahovac-videi"
                Case Else
                    Return "http://www.zenvitor.com/free-youtube-downloader"
            End Select
        End Function

        ''' <summary>
        ''' Czech is not listed, so a Czech user sees a Czech name and home page but is sent to the
        ''' default store. Only the host differs between branches; the order page path is the same
        ''' in every one.
        ''' </summary>
        Public Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-youtube-downloader.html"
                Case "German"
                    Return "http://www.zenvitor.de/store/order-youtube-downloader.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-youtube-downloader.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-youtube-downloader.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-youtube-downloader.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-youtube-downloader.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-youtube-downloader.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-youtube-downloader.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-youtube-downloader.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-youtube-downloader.html"
            End Select
        End Function

        ''' <summary>
        ''' Ignores lang and always returns the same English sentence. This differs from the audio
        ''' recorder's ShareText, which embeds the localized name.
        ''' </summary>
        Public Shared Function ShareText(ByVal lang As String) As String
            Return "Best YouTube Downloader - watch, download, and convert YouTube videos."

        End Function
    End Class

    ''' <summary>
    ''' Groups the suite's strings. Name and ShareText ignore the key. UrlHome localizes only a few
    ''' languages, and UrlPurchase returns, for every key, the same string as the downloader class
    ''' above, so both products lead to the same order pages.
    ''' </summary>
    Public Class YouTubeDownloaderSuite
        ''' <summary>
        ''' The same English title is returned for every key, including Nothing.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Return "YouTube Downloader Suite"
        End Function

        ''' <summary>
        ''' Only German, Italian, Spanish, Portuguese and Dutch have local pages. "French" is not
        ''' listed and falls to the default site, even though UrlPurchase has a French store entry.
        ''' The default path ends in ".html" while the localized paths do not, and each string is
        ''' used as written.
        ''' </summary>
        Public Shared Function UrlHome(ByVal lang As String) As String
            Select Case lang
                Case "German"
                    Return "http://www.zenvitor.de/youtube-downloader-suite"
                Case "Italian"
                    Return "http://www.zenvitor.it/youtube-downloader"
                Case "Spanish"
                    Return "http://www.zenvitor.es/descargador-de-youtube"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/youtube-downloader"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/youtube-downloader"
                Case Else
                    Return "http://www.zenvitor.com/youtube-downloader-suite.html"
            End Select
        End Function

        ''' <summary>
        ''' Matches FreeYouTubeDownloader.UrlPurchase case by case and string by string. Editing
        ''' only one of the two would make the suite and the single downloader lead to different
        ''' stores for the same key.
        ''' </summary>
        Public Shared Function UrlPurchase(ByVal lang As String) As String
            Select Case lang
                Case "French"
                    Return "http://www.zenvitor.fr/store/order-youtube-downloader.html"
                Case "German"
                    Return "http://www.zenvitor.de/store/order-youtube-downloader.html"
                Case "Italian"
                    Return "http://www.zenvitor.it/store/order-youtube-downloader.html"
                Case "Spanish"
                    Return "http://www.zenvitor.es/store/order-youtube-downloader.html"
                Case "PortugueseBrazil", "Portuguese"
                    Return "http://www.zenvitor.com.br/store/order-youtube-downloader.html"
                Case "Dutch", "Nederlands"
                    Return "http://www.zenvitor.nl/store/order-youtube-downloader.html"
                Case "Japanese"
                    Return "http://www.zenvitor.jp/store/order-youtube-downloader.html"
                Case "ChineseSimplified"
                    Return "http://www.zenvitor.hk/store/order-youtube-downloader.html"
                Case "ChineseTraditional"
                    Return "http://www.zenvitor.tw/store/order-youtube-downloader.html"
                Case Else
                    Return "http://www.zenvitor.com/store/order-youtube-downloader.html"
            End Select
        End Function

        ''' <summary>
        ''' Ignores lang. The sentence differs from FreeYouTubeDownloader.ShareText only in the
        ''' lowercase "downloader", so the two are separate literals and must be edited separately.
        ''' </summary>
        Public Shared Function ShareText(ByVal lang As String) As String
            Return "Best YouTube downloader - watch, download, and convert YouTube videos."
        End Function
    End Class

    Partial Public Class OnlineVideoConverter
        ''' <summary>
        ''' The only function in this part of the class, and none of its names carries a brand word.
        ''' Several keys share one text: Swedish and Danish return the same string as German. Dutch,
        ''' Norwegian and Finnish return longer titles than the neighbouring entries. Every unlisted
        ''' key, including Nothing, gets the English title.
        ''' </summary>
        Public Shared Function Name(ByVal lang As String) As String
            Select Case lang
                Case "German", "Deutsch"
                    Return "Video Konverter"
                Case "French"
                    Return "Convertisseur Vidéo"
                Case "Italian"
                    Return "Convertitore Video"
                Case "PortugueseBrazil", "Portuguese"
                    Return "Conversor de Vídeo"
                Case "Spanish"
                    Return "Convertidor de Video"
                Case "Japanese"
                    Return "ビデオ転換ツール"
                Case "ChineseSimplified"
                    Return "视频转换器"
                Case "ChineseTraditional"
                    Return "影片轉檔器"
                Case "Dutch", "Nederlands"
                    Return "Gratis Online Video Audio Converter"
                Case "Swedish"
                    Return "Video Konverter"
                Case "Norwegian"
                    Return "Gratis online video- og lydomformer"
                Case "Danish"
                    Return "Video Konverter"
                Case "Finnish"
                    Return "Ilmainen Video ja Audio Konvertteri"
                Case "Polish"
                    Return "Konwerter Wideo"
                Case "Turkish"
                    Return "Video Dönüştürücü"
                Case "Hungarian"
                    Return "Videókonverter"
                Case "Czech"
                    Return "Video a Audio Konvertor"
                Case "Greek"
                    Return "Μετατροπέας Βίντεο Ήχου"
                Case Else
                    Return "Video Converter"
            End Select
        End Function
    End Class

End Class
