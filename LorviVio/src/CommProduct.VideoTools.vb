' Maps a language key string to localized display text or a web page address for several video
' tools, with one nested class per tool whose shared functions hold no state and need no call
' order. Every function is a single Select Case on the key. An exact match returns that language's
' string, and any other key falls to Case Else, which returns the English default. The accepted
' keys differ by class: some take only full language names, while VideoEditor and
' FreeScreenCapture also take short codes. Where a class has both Name and UrlHome, the two mostly
' share keys, so a language added to one usually needs adding to the other to keep a tool's title
' and page in step.
Partial Public Class CommProduct
    Partial Public Class OnlineVideoConverter
        ''' <summary>
        ''' Recognizes eighteen languages by full name only, plus the native aliases "Deutsch" and
        ''' "Nederlands". A short code such as "fr" is not matched and returns the default address.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            ' Select Case on a String follows the file's Option Compare setting. Under the default
            ' binary mode the match is case-sensitive, so "german" misses the German case and
            ' falls to Case Else.
            Select Case lang
                Case "French" 'French
                    Return "http://www.zenvitor.fr/convertisseur-video-en-ligne"
                ' The English name and the native name select the same page, so callers may pass
                ' either spelling and get identical results.
                Case "German", "Deutsch"  'German
                    Return "http://www.zenvitor.de/online-video-konverter-kostenlos"
                Case "Italian" 'Italian
                    Return "http://www.zenvitor.it/convertitore-video-gratuito"
                Case "Spanish" 'Spanish
                    Return "http://www.zenvitor.es/convertidor-de-video-gratis"
                ' Both Portuguese keys share one page, so there is no way to get a different
                ' address for either spelling.
                Case "PortugueseBrazil", "Portuguese"  'Portuguese
                    Return "http://www.zenvitor.com.br/conversor-de-video-gratis"
                Case "Dutch", "Nederlands" 'Dutch
                    Return "http://www.zenvitor.nl/gratis-online-video-audio-converter"
                Case "Japanese" 'Japanese
                    Return "http://www.zenvitor.jp/free-online-video-converter"
                Case "ChineseSimplified" 'Chinese Simplified
                    Return "http://www.zenvitor.hk/free-online-video-converter"
                Case "ChineseTraditional" 'Chinese Traditional
                    Return "http://www.zenvitor.tw/free-online-video-converter"
                Case "Swedish" 'Swedish
                    Return "http://www.zenvitor.se/gratis-online-video-ljudomvandlare"
                Case "Norwegian" 'Norwegian
                    Return "http://www.zenvitor.no/gratis-online-video-lydomformer"
                Case "Danish" 'Denmark
                    Return "http://www.zenvitor.dk/online-video-lyd-konverter"
                Case "Finnish" 'Finnish
                    Return "http://www.zenvitor.fi/ilmainen-video-ja-audio-konvertteri"
                Case "Polish" 'Polish
                    Return "http://www.zenvitor.pl/darmowy-online-video-konwerter"
                Case "Turkish" 'Turkish
                    ' Unlike its neighbours, this address does not sit on the same host name with
                    ' only a country suffix changed, so a bulk edit of host names would need to
                    ' treat it separately.
                    Return "http://www.zenvitor-tr.com/ucretsiz-online-video-ses-donusturucu"
                Case "Hungarian" 'Hungarian
                    Return "http://www.zenvitor.hu/ingyenes-video-audio-konvertalo"
                Case "Czech" 'Czech
                    Return "http://www.zenvitor.cz/online-video-a-audio-konvertor-zdarma"
                Case "Greek" 'Greek
                    Return "http://www.zenvitor.gr/free-online-video-audio-converter"
                ' Catches every unlisted key. Because VB compares a Nothing string as if it were
                ' empty, a Nothing or empty key also lands here rather than throwing.
                Case Else
                    Return "http://www.zenvitor.com/free-online-video-converter"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Pairs a localized product title with a localized page address, each keyed the same way as
    ''' the converter above.
    ''' </summary>
    Public Class OnlineVideoDownloader
        ''' <summary>
        ''' Uses exactly the same eighteen languages and aliases as UrlHome below, so a caller that
        ''' passes one key to both gets a title and a page for the same language.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                Case "German", "Deutsch" 'German
                    ' The parentheses around returned strings only group the expression and change
                    ' nothing about the value.
                    Return ("Video Downloader kostenlos")
                Case "French" 'French
                    Return ("Téléchargeur Vidéo Gratuit")
                Case "Italian" 'Italian
                    Return ("Video Downloader Gratuito")
                Case "PortugueseBrazil", "Portuguese" 'Portuguese
                    Return ("Baixe vídeos de graça")
                Case "Spanish" 'Spanish
                    Return ("Descargar vídeos Gratis")
                Case "Japanese" 'Japanese
                    ' The non-Latin literals depend on the source file keeping a Unicode encoding;
                    ' if it is re-saved in a single-byte code page, these returned strings change
                    ' silently.
                    Return ("フリービデオダウンロードツール")
                Case "ChineseSimplified" 'Chinese SImplified
                    Return ("免费视频下载工具")
                Case "ChineseTraditional" 'Chinese Traditional
                    Return ("免費線上影片下載器")
                Case "Dutch", "Nederlands" 'Dutch
                    Return ("Gratis Video downloader")
                Case "Swedish" 'Swedish
                    Return ("Gratis Videonedladdare")
                Case "Norwegian" 'Norwegian
                    Return ("Gratis Videonedlaster")
                Case "Danish" 'Danish
                    Return ("Gratis Online Videodownloader")
                Case "Finnish" 'Finnish
                    Return ("Ilmainen videoiden latausohjelma")
                Case "Polish" 'Polish
                    Return ("Darmowy Wideo Downloader")
                Case "Turkish" 'Turkish
                    Return ("Ücretsiz Video İndirici")
                Case "Hungarian" 'Hungarian
                    Return ("Ingyenes Videóletöltő")
                Case "Czech" 'Czech
                    Return ("Bezplatný Stahovač Videí")
                Case "Greek" 'Greek
                    Return ("Δωρεάν Λογισμικό Λήψης Βίντεο")
                ' An unrecognized key, for example a code like "de" that this class does not
                ' accept, gets the English title.
                Case Else
                    Return ("Free Video Downloader")
            End Select
        End Function

        ''' <summary>
        ''' Each case here mirrors a case in Name, and both fall back to English, so a mismatched
        ''' key degrades both values to the default together.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "German", "Deutsch" 'German
                    Return "http://www.zenvitor.de/online-video-downloader-kostenlos"
                Case "French" 'French
                    Return "http://www.zenvitor.fr/telechargeur-video-gratuit"
                Case "Italian" 'Italian
                    Return "http://www.zenvitor.it/video-downloader-online"
                Case "PortugueseBrazil", "Portuguese" 'Portuguese
                    Return "http://www.zenvitor.com.br/programa-online-para-baixar-videos"
                Case "Spanish" 'Spanish
                    Return "http://www.zenvitor.es/descargador-de-videos-gratis"
                Case "Japanese" 'Japanese
                    Return "http://www.zenvitor.jp/online-video-downloader"
                Case "ChineseSimplified" 'Chinese SImplified
                    Return "http://www.zenvitor.hk/online-video-downloader"
                Case "ChineseTraditional" 'Chinese Traditional
                    Return "http://www.zenvitor.tw/online-video-downloader"
                Case "Dutch", "Nederlands" 'Dutch
                    Return "http://www.zenvitor.nl/gratis-video-downloader"
                Case "Swedish" 'Swedish
                    Return "http://www.zenvitor.se/gratis-videonedladdare"
                Case "Norwegian" 'Norwegian
                    Return "http://www.zenvitor.no/gratis-videonedlaster"
                Case "Danish" 'Danish
                    Return "http://www.zenvitor.dk/gratis-online-videodownloader"
                Case "Finnish" 'Finnish
                    Return "http://www.zenvitor.fi/ilmainen-videoiden-latausohjelma"
                Case "Polish" 'Polish
                    Return "http://www.zenvitor.pl/darmowy-wideo-downloader"
                Case "Turkish" 'Turkish
                    Return "http://www.zenvitor-tr.com/ucretsiz-video-indirici"
                Case "Hungarian" 'Hungarian
                    Return "http://www.zenvitor.hu/ingyenes-videoletolto"
                Case "Czech" 'Czech
                    Return "http://www.zenvitor.cz/bezplatny-stahovac-videi"
                Case "Greek" 'Greek
                    Return "http://www.zenvitor.gr/online-video-downloader"
                Case Else
                    Return "http://www.zenvitor.com/online-video-downloader"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Accepts lowercase codes alongside full names in both of its functions, unlike
    ''' OnlineVideoDownloader and DVDCreator.
    ''' </summary>
    Public Class VideoEditor
        ''' <summary>
        ''' Covers only nine languages. For example, "Swedish" or "se" falls through to the English
        ''' title, although FreeScreenCapture accepts both of them.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                ' Full name and two-letter code are interchangeable, so Name("fr") and
                ' Name("French") return the same text.
                Case "French", "fr" 'French
                    Return ("L'éditeur vidéo Pro")
                Case "German", "Deutsch", "de" 'German
                    Return ("Videobearbeitung Pro")
                Case "Italian", "it" 'Italian
                    ' The Italian title is identical to the Case Else text, so changing the
                    ' default would not change what Italian callers get.
                    Return ("Video Editor Pro")
                Case "Spanish", "es" 'Spanish
                    Return ("Editor de Video Pro")
                Case "PortugueseBrazil", "Portuguese", "pt" 'Portuguese
                    Return ("Editor de Vídeo Pro")
                ' Here "hk" selects the Simplified Chinese title and "tw" the Traditional one;
                ' these are the codes the function checks, not general language codes.
                Case "ChineseSimplified", "hk" 'Chinese Simplified
                    Return ("视频编辑器高级版本")
                Case "ChineseTraditional", "tw" 'Chinese Traditional
                    Return ("視頻編輯器高級版本")
                Case "Japanese", "jp" 'Japanese
                    Return ("Zenvitor動画編集ソフト")
                Case "Dutch", "Nederlands", "nl" 'Dutch
                    Return "Zenvitor Video Editor"
                Case Else
                    Return ("Video Editor Pro")
            End Select
        End Function

        ''' <summary>
        ''' Accepts the same nine languages and codes as Name, but groups both Chinese variants into
        ''' one case.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French", "fr" 'French
                    Return "http://www.zenvitor.fr/editer-Video"
                Case "German", "Deutsch", "de" 'German
                    Return "http://www.zenvitor.de/video-bearbeiten"
                Case "Italian", "it" 'Italian
                    Return "http://www.zenvitor.it/modifica-video"
                Case "Spanish", "es" 'Spanish
                    Return "http://www.zenvitor.es/editar-video"
                Case "PortugueseBrazil", "Portuguese", "pt" 'Portuguese
                    Return "http://www.zenvitor.com.br/editar-video"
                Case "Dutch", "Nederlands", "nl" 'Dutch
                    Return "http://www.zenvitor.nl/video-editor"
                ' Both Chinese variants, by name or code, return the same address as Case Else.
                ' Deleting this case would leave their result unchanged, but editing the default
                ' would no longer affect them if this case diverged.
                Case "ChineseSimplified", "hk", "ChineseTraditional", "tw" 'Chinese
                    Return "http://www.zenvitor.com/edit-video"
                Case "Japanese", "jp" 'Japanese
                    Return "http://www.zenvitor.jp/video-editor"
                Case Else
                    Return "http://www.zenvitor.com/edit-video"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Matches full language names only, so a code such as "fr" passed here returns the English
    ''' title and address even though VideoEditor would localize it.
    ''' </summary>
    Public Class DVDCreator
        ''' <summary>
        ''' Localizes nine languages, including both Chinese variants.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                Case "French" 'French
                    Return ("Graver des vidéos sur DVD")
                Case "German", "Deutsch" 'German
                    Return ("Brenne Videos auf DVD")
                Case "Italian" 'Italian
                    Return ("Masterizzare video su DVD")
                Case "Spanish" 'Spanish
                    Return ("Grabar videos en DVD")
                Case "PortugueseBrazil", "Portuguese" 'Portuguese
                    Return ("Gravar vídeos em DVD")
                Case "ChineseSimplified" 'Chinese Simplified
                    Return ("刻录视频到DVD")
                Case "ChineseTraditional" 'Chinese Traditional
                    Return ("刻錄視頻到DVD")
                Case "Dutch", "Nederlands" 'Dutch
                    Return "Zenvitor DVD-brander"
                Case "Japanese" 'Japanese
                    Return "Zenvitor DVDメーカー"
                Case Else
                    Return ("Burn Video to DVD")
            End Select
        End Function

        ''' <summary>
        ''' Has no Chinese case, so ChineseSimplified gets a localized title from Name but the
        ''' default address from this function.
        ''' </summary>
        Public Shared Function UrlHome(lang As String) As String
            Select Case lang
                Case "French" 'French
                    Return "http://www.zenvitor.fr/createur-de-dvd"
                Case "German", "Deutsch"  'German
                    Return "http://www.zenvitor.de/dvd-creator"
                Case "Italian" 'Italian
                    Return "http://www.zenvitor.it/creatore-dvd"
                Case "Spanish" 'Spanish
                    Return "http://www.zenvitor.es/creador-de-dvd"
                Case "PortugueseBrazil", "Portuguese" 'Portuguese
                    Return "http://www.zenvitor.com.br/criador-de-dvd"
                Case "Dutch", "Nederlands" 'Dutch
                    Return "http://www.zenvitor.nl/dvd-brander"
                Case "Japanese" 'Japanese
                    Return "http://www.zenvitor.jp/dvd-creator"
                Case Else
                    Return "http://www.zenvitor.com/dvd-creator"
            End Select
        End Function
    End Class
    Partial Public Class FreeScreenCapture
        ''' <summary>
        ''' Covers the widest set of keys in the class: eighteen languages, each by full name or
        ''' code. The codes checked are "se", "dk", "cz", "gr" and "jp", so "sv", "da", "cs", "el"
        ''' or "ja" are not matched and return the English title.
        ''' </summary>
        Public Shared Function Name(lang As String) As String
            Select Case lang
                ' Each case lists the full name first and the code last; either string alone is
                ' enough to match.
                Case "French", "fr" 'French
                    Return ("Zenvitor Capture d'écran Gratuit")
                Case "German", "Deutsch", "de" 'German
                    Return ("Zenvitor Kostenloser Screen Capture")
                Case "Italian", "it" 'Italian
                    Return ("Zenvitor Istantanea Schermo Gratis")
                Case "Spanish", "es" 'Spanish
                    Return ("Captura de Pantalla Gratis de Zenvitor")
                Case "PortugueseBrazil", "Portuguese", "pt" 'Portuguese
                    Return ("Captura de tela grátis da Zenvitor")
                Case "ChineseSimplified", "hk" 'Chinese simplified
                    Return ("Zenvitor免费截屏王")
                Case "ChineseTraditional", "tw" 'Chinese Traditional
                    Return ("Zenvitor免费螢幕擷取王")
                Case "Dutch", "Nederlands", "nl" 'Dutch
                    Return "Zenvitor Gratis Schermopname"
                Case "Japanese", "jp" 'Japanese
                    Return ("Zenvitor画面キャプチャ無料")
                Case "Turkish", "tr" 'Turkish
                    Return "Zenvitor Ücretsiz Ekran Görüntüsü Alma"
                Case "Swedish", "se" 'Swedish
                    Return "Zenvitor Gratis Skärmdump"
                Case "Polish", "pl" 'Polish
                    Return "Darmowy Program do Przechwytywania Ekranu Zenvitor"
                Case "Norwegian", "no" 'Norwegian
                    Return "Zenvitor Gratis Skjermfangst"
                Case "Hungarian", "hu" 'Hungarian
                    Return "Zenvitor Ingyenes Képlopó"
                Case "Danish", "dk" 'Danish
                    Return "Zenvitor Gratis Skærmbillede Fangst"
                Case "Finnish", "fi" 'Finnish
                    Return "Zenvitor Ilmainen Ruutukaappaus"
                Case "Czech", "cz" 'Czech
                    Return "Zenvitor Snímání Obrazovky Zdarma"
                Case "Greek", "gr" 'Greek
                    Return "Δωρεάν Καταγραφή Οθόνης της Zenvitor"
                ' This branch is reached by any key outside the eighteen languages, including a
                ' correct name in different letter case under binary comparison.
                Case Else
                    Return ("Zenvitor Free Screen Capture")
            End Select
        End Function
    End Class
End Class
