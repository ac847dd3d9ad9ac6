''' <summary>
''' Converts between short language codes and the language names used elsewhere, and supplies
''' localized display strings keyed by those names. getLangName and getLangCode are independent
''' Select Case tables, and both fall back to English ("English" or "en") for anything unmatched.
''' The nested Langs and PurchaseBenefits classes take a language name rather than a code, so a code
''' must first pass through getLangName. Every member is Shared, so no instance or shared state is
''' involved.
''' </summary>
Public Class CommLanguage

    ''' <summary>
    ''' Maps a code to a name by exact match. Any unlisted code, including "en", an empty string or
    ''' Nothing, reaches Case Else and yields "English".
    ''' </summary>
    Public Shared Function getLangName(langCode As String) As String
        Select Case langCode
            Case "fr" : Return "French"
            Case "de" : Return "German"
            Case "it" : Return "Italian"
            Case "es" : Return "Spanish"
            Case "pt" : Return "PortugueseBrazil"
            Case "nl" : Return "Dutch"
            Case "jp" : Return "Japanese"
            ' Both "hk" and "zh" give "ChineseSimplified", but getLangCode maps that name back
            ' only to "hk", so "zh" does not survive a round trip through both functions.
            Case "hk", "zh" : Return "ChineseSimplified"
            Case "tw" : Return "ChineseTraditional"
            Case "cz" : Return "Czech"
            Case "dk" : Return "Danish"
            Case "fi" : Return "Finnish"
            Case "gr" : Return "Greek"
            Case "hu" : Return "Hungarian"
            Case "no" : Return "Norwegian"
            Case "pl" : Return "Polish"
            Case "se" : Return "Swedish"
            Case "tr" : Return "Turkish"
            Case Else : Return "English"
        End Select
    End Function

    ''' <summary>
    ''' This is the reverse lookup, and several spellings collapse to one code; for example
    ''' "Portuguese" and "PortugueseBrazil" both give "pt". Unmatched names, including "English",
    ''' return "en", which getLangName in turn maps back to "English".
    ''' </summary>
    Public Shared Function getLangCode(langName As String) As String
        Select Case langName
            Case "French" : Return "fr"
            Case "German" : Return "de"
            Case "Italian" : Return "it"
            Case "Spanish" : Return "es"
            Case "PortugueseBrazil", "Portuguese" : Return "pt"
            Case "Dutch", "Nederlands" : Return "nl"
            Case "Janpanese", "Japanese" : Return "jp"
            Case "ChineseSimplified" : Return "hk"
            Case "ChineseTraditional" : Return "tw"
            Case "Czech" : Return "cz"
            Case "Danish" : Return "dk"
            Case "Finnish" : Return "fi"
            Case "Greek" : Return "gr"
            Case "Hungarian" : Return "hu"
            Case "Norwegian" : Return "no"
            Case "Polish" : Return "pl"
            Case "Swedish" : Return "se"
            Case "Turkish" : Return "tr"
            Case Else : Return "en"
        End Select
    End Function

    Public Class Langs
        ''' <summary>
        ''' This parameterized read-only property is used like a lookup function, and unmatched
        ''' names, including "English", return "Forum". It also recognizes "Romanian", "Russian" and
        ''' "Ukrainian", which getLangName never produces, so those values only arrive when a caller
        ''' passes them directly.
        ''' </summary>
        Public Shared ReadOnly Property langOnlineForum(langName As String) As String
            Get
                Select Case langName
                    Case "French" : Return "Forum"
                    Case "German", "Deutsch" : Return "Forum"
                    Case "Italian" : Return "Foro"
                    Case "Spanish" : Return "Foro"
                    Case "PortugueseBrazil", "Portugese" : Return "Fórum"
                    Case "Japanese" : Return "フォーラム"
                    Case "Dutch", "Nederlands" : Return "Forum"
                    Case "ChineseSimplified" : Return "在线论坛"
                    Case "ChineseTraditional" : Return "論壇"
                    Case "Norwegian" : Return "Forum"
                    Case "Polish" : Return "Forum"
                    Case "Romanian" : Return "For"
                    Case "Russian" : Return "форум"
                    Case "Turkish" : Return "Forum"
                    Case "Ukrainian" : Return "форум"
                    Case Else : Return "Forum"
                End Select
            End Get
        End Property
    End Class

    Public Class PurchaseBenefits
        ''' <summary>
        ''' Builds a new list of six benefit strings for the given language, added in the same order
        ''' for every language, so an index such as 5 always refers to the money-back guarantee
        ''' line. Omitting the argument selects the English list.
        ''' </summary>
        Public Shared Function getLang(Optional langName As String = "English") As ArrayList

            'defaul langauge is English.
            Dim arr As New ArrayList()

            ' Lowercasing makes the match case-insensitive, so "French" and "FRENCH" both reach
            ' the "french" branch. A Nothing argument throws here because ToLower is called on it.
            Select Case langName.ToLower
                Case "english"
                    arr.Add("Fully-featured pro version")
                    arr.Add("Free upgrades of future versions")
                    arr.Add("Free lifetime technical support by email")
                    arr.Add("Safe, stable, reliable and always work")
                    arr.Add("Prompt releases and security updates")
                    arr.Add("30-day money back guarantee")
                Case "french"
                    arr.Add("Version professionnelle multifonctions")
                    arr.Add("Mises à niveau gratuites vers les versions ultérieures ")
                    arr.Add("Support technique par email gratuit et sans limite dans le temps")
                    arr.Add("Sûr, stable, fiable et toujours opérationnel")
                    arr.Add("Mises à jour logicielles et de sécurité rapides")
                    arr.Add("Garantie de remboursement de 30 jours ")
                Case "portuguese", "portuguesebrazil"
                    arr.Add("Versão profissional completa")
                    arr.Add("Atualizações grátis de futuras versões")
                    arr.Add("Apoio técnico permanente por e-mail")
                    arr.Add("Seguro, estável, fiável e sempre funcionando")
                    arr.Add("Lançamentos pontuais e atualizações de segurança")
                    arr.Add("Garantia de reembolso de 30 dias")
                Case "spanish"
                    arr.Add("Versión profesional completa")
                    arr.Add("Actualizaciones gratuitas en futuras versiones")
                    arr.Add("Asistencia técnica permanente por email")
                    arr.Add("Seguro, estable, fiable y funciona siempre")
                    arr.Add("Puntualidad en los lanzamientos y actualizaciones de seguridad")
                    arr.Add("Garantía de reembolso de 30 días")
                Case "dutch"
                    arr.Add("Professionele versie met alle functies")
                    arr.Add("Gratis updates voor toekomstige versies")
                    arr.Add("Levenslange gratis technische ondersteuning per email")
                    arr.Add("Veilig, stabiel, betrouwbaar en werkt altijd")
                    arr.Add("Stipte veiligheids updates")
                    arr.Add("30 dagen niet-goed-geld-terug garantie")
                Case "italian"
                    arr.Add("Versione Pro completa di funzionalità")
                    arr.Add("Aggiornamenti gratuiti di versioni future")
                    arr.Add("Assistenza tecnica gratuita via email per sempre")
                    arr.Add("Sicuro, stabile, affidabile e sempre funzionante")
                    arr.Add("Aggiornamenti di versioni e sicurezza sempre disponibili")
                    arr.Add("Garanzia 30 Giorni Soddisfatti o Rimborsati")
                Case "janpanese", "japanese"
                    arr.Add("全機能が装備されたポロバージョン")
                    arr.Add("新バージョンが無料でアップデートされる")
                    arr.Add("生涯無料でテクニックサポートを提供する")
                    arr.Add("安全しかも安定で、信頼性が高く、動作がうまくいける")
                    arr.Add("リリーズとセキュリティのアップデートを提示する")
                    arr.Add("30日間の返金保証")
                Case "german", "deutsch"
                    arr.Add("Pro-Version mit unzähligen Funktionen")
                    arr.Add("Kostenlose Upgrades auf zukünftige Versionen")
                    arr.Add("Kostenloser lebenslanger E-Mail-Support")
                    arr.Add("Sicher, stabil, zuverlässig und funktioniert immer")
                    arr.Add("Schnelle Veröffentlichungen und Sicherheitsupdates")
                    arr.Add("30 Tage Geld-zurück-Garantie ")
                ' Both Chinese names, plus the literal "中文", share one list of text.
                Case "中文", "chinesesimplified", "chinesetraditional"
                    arr.Add("功能完善的专业版软件")
                    arr.Add("可免费升级软件")
                    arr.Add("提供终身免费的技术支持和服务")
                    arr.Add("安全，稳定，可靠，持久可用")
                    arr.Add("及时发布安全更新")
                    arr.Add("30天内不满意无条件退款 ")
            End Select
            ' Names with no branch, such as "Czech", "Swedish" or "Turkish" as returned by
            ' getLangName, leave the list empty rather than falling back to English, so callers
            ' receive zero items.
            Return arr
        End Function
    End Class

End Class
