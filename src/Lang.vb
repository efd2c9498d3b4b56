' Supplies localized user-interface text for the launcher from an in-memory table keyed first by
' language code and then by text key. Callers set the shared Language field to one of the table's
' outer keys and then call T with a text key. T reads Language on every call, so switching
' languages affects only text fetched afterwards. An unknown language or a missing entry returns
' the requested key unchanged instead of failing, so the raw key name appears on screen. The table
' is built once, when the module is first used, and nothing in this module changes it afterwards.
Imports System.Collections.Generic

''' <summary>
''' As a Module, all members are shared, and T can be called unqualified inside LanvoVex.
''' </summary>
Module Lang
    ''' <summary>
    ''' This value must exactly match one of the outer keys of Translations. Those dictionaries are
    ''' created without a custom comparer, so matching is case-sensitive. A value such as "en" or
    ''' "EN " misses, and T then returns every key unchanged. As a public module field, it is one
    ''' process-wide value that is not checked when assigned. Setting it to Nothing makes the first
    ''' ContainsKey call in T throw ArgumentNullException instead of falling back.
    ''' </summary>
    Public Language As String = "EN" ' Dil ayarı, varsayılan olarak EN'dir
    ''' <summary>
    ''' Nine language tables (EN, PL, DE, FR, PT, ES, IT, RU, JP) each hold the same 21 text keys,
    ''' so every key resolves in every language. A key added to only one table falls back to its key
    ''' name in the others. The From initializer calls Add for each pair, so a duplicate language
    ''' code, or a duplicate key within one table, throws while the module initializes. That
    ''' surfaces as a TypeInitializationException on first use of Lang. T returns values verbatim:
    ''' lblactivate holds a vbCrLf line break, DownloadInfo holds fixed zero figures, and lblformat,
    ''' msg_invalid_code and msg_exception end in a colon with no trailing space.
    ''' </summary>
    Public Translations As New Dictionary(Of String, Dictionary(Of String, String)) From
    {
        {
            "EN",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Install"},
                {"btnPlay", "Play"},
                {"btnSettings", "Settings"},
                {"DownloadInfo", "Speed: 0.0 MB/s | 0%"},
                {"GamePage", "Game Page"},
                {"News", "News"},
                {"Catalog", "Catalog"},
                {"btnGameFolder", "Open Game Folder"},
                {"btnCleanInstall", "Clear Install Files"},
                {"btnRepairGame", "Repair The Game"},
                {"btnSaveFolder", "Game Saves Folder"},
                 {"lblactivate", "Please enter your GG Launcher Activation code." & vbCrLf & "A valid Internet connection is required."},
                  {"btncode", "Get Code"},
                   {"btncheck", "Check"},
                    {"activebox_placeholder", "GG Launcher Activation Code"},
                     {"lblformat", "Code are formatted like:"},
    {"msg_empty_code", "Please enter the activation code."},
{"msg_invalid_code", "Invalid code:"},
{"msg_valid_code", "Code is valid! Redirecting to discount page."},
{"msg_connection_error", "Could not connect to the server. Try again later."},
{"msg_exception", "An error occurred:"}
            }
        },
        {
            "PL",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Zainstaluj"},
                {"btnPlay", "Graj"},
                {"btnSettings", "Ustawienia"},
                {"DownloadInfo", "Prędkość: 0.0 MB/s | 0%"},
                {"GamePage", "Strona Gry"},
                {"News", "Aktualności"},
                {"Catalog", "Katalog"},
                {"btnGameFolder", "Otwórz folder gry"},
                {"btnCleanInstall", "Wyczyść pliki instalacyjne"},
                {"btnRepairGame", "Napraw grę"},
                {"btnSaveFolder", "Folder zapisów gry"},
                 {"lblactivate", "Proszę wprowadzić kod aktywacyjny GG Launcher." & vbCrLf & "Wymagane jest połączenie z Internetem."},
                  {"btncode", "Pobierz kod"},
                   {"btncheck", "Sprawdź"},
                    {"activebox_placeholder", "Kod aktywacyjny GG Launcher"},
                     {"lblformat", "Kody mają format:"},
                    {"msg_empty_code", "Proszę wprowadzić kod aktywacyjny."},
{"msg_invalid_code", "Kod nieprawidłowy:"},
{"msg_valid_code", "Kod poprawny! Przenoszę do strony z rabatem."},
{"msg_connection_error", "Nie udało się połączyć z serwerem. Spróbuj później."},
{"msg_exception", "Wystąpił błąd:"}
            }
        },
        {
            "DE",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Installieren"},
                {"btnPlay", "Spielen"},
                {"btnSettings", "Einstellungen"},
                {"DownloadInfo", "Geschwindigkeit: 0.0 MB/s | 0%"},
                {"GamePage", "Spielseite"},
                {"News", "Nachrichten"},
                {"Catalog", "Katalog"},
                {"btnGameFolder", "Spielordner öffnen"},
                {"btnCleanInstall", "Installationsdateien löschen"},
                {"btnRepairGame", "Spiel reparieren"},
                {"btnSaveFolder", "Spielstände-Ordner"},
                 {"lblactivate", "Bitte geben Sie Ihren GG Launcher-Aktivierungscode ein." & vbCrLf & "Eine gültige Internetverbindung ist erforderlich."},
                  {"btncode", "Code erhalten"},
                   {"btncheck", "Prüfen"},
                    {"activebox_placeholder", "GG Launcher Aktivierungscode"},
                     {"lblformat", "Codes haben folgendes Format:"},
                     {"msg_empty_code", "Bitte geben Sie den Aktivierungscode ein."},
{"msg_invalid_code", "Ungültiger Code:"},
{"msg_valid_code", "Code ist gültig! Weiterleitung zur Rabattseite."},
{"msg_connection_error", "Verbindung zum Server fehlgeschlagen. Versuchen Sie es später erneut."},
{"msg_exception", "Ein Fehler ist aufgetreten:"}
            }
        },
        {
            "FR",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Installer"},
                {"btnPlay", "Jouer"},
                {"btnSettings", "Paramètres"},
                {"DownloadInfo", "Vitesse : 0.0 Mo/s | 0%"},
                {"GamePage", "Page de Jeu"},
                {"News", "Actualités"},
                {"Catalog", "Catalogue"},
                {"btnGameFolder", "Ouvrir le dossier du jeu"},
                {"btnCleanInstall", "Effacer les fichiers d'installation"},
                {"btnRepairGame", "Réparer le jeu"},
                {"btnSaveFolder", "Dossier de sauvegardes"},
                 {"lblactivate", "Veuillez entrer votre code d'activation GG Launcher." & vbCrLf & "Une connexion Internet valide est requise."},
                  {"btncode", "Obtenir le code"},
                   {"btncheck", "Vérifier"},
                    {"activebox_placeholder", "Code d'activation GG Launcher"},
                     {"lblformat", "Les codes sont formatés comme ceci:"},
                     {"msg_empty_code", "Veuillez entrer le code d'activation."},
{"msg_invalid_code", "Code invalide:"},
{"msg_valid_code", "Code valide ! Redirection vers la page de réduction."},
{"msg_connection_error", "Impossible de se connecter au serveur. Réessayez plus tard."},
{"msg_exception", "Une erreur est survenue:"}
            }
        },
        {
            "PT",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Instalar"},
                {"btnPlay", "Jogar"},
                {"btnSettings", "Configurações"},
                {"DownloadInfo", "Velocidade: 0.0 MB/s | 0%"},
                {"GamePage", "Página do Jogo"},
                {"News", "Notícias"},
                {"Catalog", "Catálogo"},
                {"btnGameFolder", "Abrir pasta do jogo"},
                {"btnCleanInstall", "Limpar arquivos de instalação"},
                {"btnRepairGame", "Reparar o jogo"},
                {"btnSaveFolder", "Pasta de salvamentos"},
                 {"lblactivate", "Por favor, insira o seu código de ativação do GG Launcher." & vbCrLf & "É necessária uma ligação à Internet válida."},
                  {"btncode", "Obter código"},
                   {"btncheck", "Verificar"},
                    {"activebox_placeholder", "Código de ativação do GG Launcher"},
                     {"lblformat", "Os códigos têm o seguinte formato:"},
                     {"msg_empty_code", "Por favor, insira o código de ativação."},
{"msg_invalid_code", "Código inválido:"},
{"msg_valid_code", "Código válido! A redirecionar para a página de desconto."},
{"msg_connection_error", "Não foi possível ligar ao servidor. Tente novamente mais tarde."},
{"msg_exception", "Ocorreu um erro:"}
            }
        },
        {
            "ES",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Instalar"},
                {"btnPlay", "Jugar"},
                {"btnSettings", "Configuración"},
                {"DownloadInfo", "Velocidad: 0.0 MB/s | 0%"},
                {"GamePage", "Página del Juego"},
                {"News", "Noticias"},
                {"Catalog", "Catálogo"},
                {"btnGameFolder", "Abrir carpeta del juego"},
                {"btnCleanInstall", "Borrar archivos de instalación"},
                {"btnRepairGame", "Reparar el juego"},
                {"btnSaveFolder", "Carpeta de partidas guardadas"},
                 {"lblactivate", "Por favor, introduce tu código de activación de GG Launcher." & vbCrLf & "Se requiere una conexión a Internet válida."},
                  {"btncode", "Obtener código"},
                   {"btncheck", "Verificar"},
                    {"activebox_placeholder", "Código de activación de GG Launcher"},
                     {"lblformat", "Los códigos tienen el siguiente formato:"},
                     {"msg_empty_code", "Por favor, introduce el código de activación."},
{"msg_invalid_code", "Código inválido:"},
{"msg_valid_code", "¡Código válido! Redirigiendo a la página de descuento."},
{"msg_connection_error", "No se pudo conectar al servidor. Inténtalo más tarde."},
{"msg_exception", "Ocurrió un error:"}
            }
        },
        {
            "IT",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Installa"},
                {"btnPlay", "Gioca"},
                {"btnSettings", "Impostazioni"},
                {"DownloadInfo", "Velocità: 0.0 MB/s | 0%"},
                {"GamePage", "Pagina di Gioco"},
                {"News", "Notizie"},
                {"Catalog", "Catalogo"},
                {"btnGameFolder", "Apri cartella di gioco"},
                {"btnCleanInstall", "Cancella file di installazione"},
                {"btnRepairGame", "Ripara il gioco"},
                {"btnSaveFolder", "Cartella salvataggi"},
                  {"lblactivate", "Inserisci il tuo codice di attivazione GG Launcher." & vbCrLf & "È necessaria una connessione Internet valida."},
                  {"btncode", "Ottieni codice"},
                   {"btncheck", "Verifica"},
                    {"activebox_placeholder", "Codice di attivazione GG Launcher"},
                     {"lblformat", "I codici hanno il seguente formato:"},
                     {"msg_empty_code", "Inserisci il codice di attivazione."},
{"msg_invalid_code", "Codice non valido:"},
{"msg_valid_code", "Codice valido! Reindirizzamento alla pagina dello sconto."},
{"msg_connection_error", "Impossibile connettersi al server. Riprova più tardi."},
{"msg_exception", "Si è verificato un errore:"}
            }
        },
        {
            "RU",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "Установить"},
                {"btnPlay", "Играть"},
                {"btnSettings", "Настройки"},
                {"DownloadInfo", "Скорость: 0.0 МБ/с | 0%"},
                {"GamePage", "Страница Игры"},
                {"News", "Новости"},
                {"Catalog", "Каталог"},
                {"btnGameFolder", "Открыть папку с игрой"},
                {"btnCleanInstall", "Очистить файлы установки"},
                {"btnRepairGame", "Восстановить игру"},
                {"btnSaveFolder", "Папка сохранений"},
                 {"lblactivate", "Пожалуйста, введите код активации GG Launcher." & vbCrLf & "Требуется подключение к Интернету."},
                  {"btncode", "Получить код"},
                   {"btncheck", "Проверить"},
                    {"activebox_placeholder", "Код активации GG Launcher"},
                     {"lblformat", "Коды имеют следующий формат:"},
                     {"msg_empty_code", "Пожалуйста, введите код активации."},
{"msg_invalid_code", "Неверный код:"},
{"msg_valid_code", "Код действителен! Переход на страницу со скидкой."},
{"msg_connection_error", "Не удалось подключиться к серверу. Повторите попытку позже."},
{"msg_exception", "Произошла ошибка:"}
            }
        },
        {
            "JP",
            New Dictionary(Of String, String) From
            {
                {"btnInstall", "インストール"},
                {"btnPlay", "プレイ"},
                {"btnSettings", "設定"},
                {"DownloadInfo", "速度: 0.0 MB/s | 0%"},
                {"GamePage", "ゲームページ"},
                {"News", "ニュース"},
                {"Catalog", "カタログ"},
                {"btnGameFolder", "ゲームフォルダーを開く"},
                {"btnCleanInstall", "インストールファイルを削除"},
                {"btnRepairGame", "ゲームを修復"},
                {"btnSaveFolder", "セーブフォルダー"},
                 {"lblactivate", "GG Launcher のアクティベーションコードを入力してください。" & vbCrLf & "有効なインターネット接続が必要です。"},
                  {"btncode", "コードを取得"},
                   {"btncheck", "確認"},
                    {"activebox_placeholder", "GG Launcher アクティベーションコード"},
                     {"lblformat", "コードの形式は次のとおりです:"},
                     {"msg_empty_code", "アクティベーションコードを入力してください。"},
{"msg_invalid_code", "無効なコード:"},
{"msg_valid_code", "コードが有効です！割引ページにリダイレクトします。"},
{"msg_connection_error", "サーバーに接続できませんでした。後でもう一度お試しください。"},
{"msg_exception", "エラーが発生しました:"}
            }
        }
    }

    ''' <summary>
    ''' Resolves a text key in two stages: first the table for the current Language, then the key
    ''' inside that table. AndAlso short-circuits, so the inner table is never indexed when the
    ''' language code is absent, which would otherwise raise KeyNotFoundException. For example, with
    ''' Language = "DE", T("btnPlay") yields "Spielen". With Language = "de" or "XX", the same call
    ''' yields "btnPlay", as does T("btnQuit") in any language. Keys are case-sensitive too, so
    ''' T("btnplay") yields "btnplay". A Nothing key makes the inner ContainsKey throw
    ''' ArgumentNullException when the language exists, but returns Nothing when it does not.
    ''' </summary>
    Function T(key As String) As String
        ' Dil ve anahtar kontrolü
        If Translations.ContainsKey(Language) AndAlso Translations(Language).ContainsKey(key) Then
            ' This line is reached only after both ContainsKey checks succeed, so both indexers
            ' find their entries here. The stored text comes back without formatting, trimming or
            ' placeholder substitution. Any detail shown after a colon-ended message, such as the
            ' rejected code or the error text, has to be appended by the caller, including the
            ' separating space.
            Return Translations(Language)(key)
        End If
        ' Eğer anahtar bulunamazsa, anahtar adını geri döndür
        Return key
    End Function
End Module
