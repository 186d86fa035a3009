Partial Module mEACLog
    ''' <summary>
    ''' Fills LOGLangs with the wording of EAC logs, English at index 4 (frmLOGPrefs selects it),
    ''' and XLDLOGLangs with the wording of XLD logs. The lists are rebuilt on every call, so a
    ''' second call adds nothing.
    ''' </summary>
    Public Sub InitEAC()
        ' The order of the Add calls fixes each language's index: German 0, French 1, Polish 2,
        ' Russian 3, English 4. A language added anywhere before English moves English off index
        ' 4, which frmLOGPrefs selects.
        LOGLangs.Clear()
        ' Yes, No, Burst, Fast, Paranoid, Secure, the five combined Secure modes, LanguageMarker,
        ' UtilizeAccurateStream, DefeatAudioCache, MakeUseOfC2Pointers, Overread, FillUp, Delete,
        ' ReadOffsetCorrection, NullSamples, GapHandling, ReadMode, the four gap answers,
        ' ThereWereErrors, CRCCopy, CRCTest, Copy, Track, CombinedReadWriteOffsetCorrection,
        ' RangeQuality, TrackQuality, TimingProblem, SuspiciousPosition, CopyAborted,
        ' SelectedRange, Filename, PreGapLenght, Language, LanguageEnglish.
        LOGLangs.Add(New sLOGTrans("Ja", "Nein", "Burst", "Schnell", "Paranoid", "Sicher", _
            "Sicher mit KEINEN C2, exaktem Stream, kein Cache deaktivieren", "Sicher mit KEINEN C2, kein exakter Stream, Cache deaktivieren", "Sicher mit C2, exaktem Stream, kein Cache deaktivieren", _
            "Sicher mit C2, exaktem Stream, Cache deaktivieren", "Sicher mit KEINEN C2, exaktem Stream, Cache deaktivieren", "EAC Auslese-Logdatei", "Nutze exakten Audio-Befehl", _
            "Audio-Cache deaktivieren", "Nutze C2-Fehlerinformationen", "Lese in Lead-In und Lead-Out", "Fülle fehlende Offset-Samples mit Stille", _
            "Lösche Stille am Anfang und Ende", "Leseoffset-Korrektur", "Null-Samples in CRC-Berechnung benutzt", "Lückenbehandlung", _
            "Lesemodus", "Nicht erkannt, daher an vorherigen Track angehängt", "An vorherigen Track angehängt", "An nächsten Track angehängt", _
            "Ausgelassen", "Es traten Fehler auf", "Kopier-CRC", "Test-CRC", "Kopie", "Track", _
            "Kombinierte Lese-/Schreiboffset-Korrektur", "Bereichsqualität", _
            "Trackqualität", "Timing-Problem", "Verdächtige Position", _
            "Kopie abgebrochen", "Gewählter Bereich", "Dateiname", _
            "Pre-Gap-Länge", "Deutsch", "German"))
        ' French goes to index 1. Each string fills the field at its position in the list above,
        ' so a dropped or extra string moves every later value into the wrong field, down to
        ' Language and LanguageEnglish.
        LOGLangs.Add(New sLOGTrans("Oui", "Non", "Rafale", "Rapide", "Paranoïaque", "Sécurisé", _
            "Sécurisé sans C2, flux précis, sans désactivation du cache", "Sécurisé sans C2, sans flux précis, désactivation du cache", "Sécurisé avec C2, flux précis, sans désactivation du cache", _
            "Sécurisé avec C2, flux précis, désactivation du cache", "Sécurisé sans C2, flux précis, désactivation du cache", "Journal d'extraction EAC", "Utiliser le flux précis", _
            "Désactiver le cache audio", "Utiliser les pointeurs C2", "Lire dans le Lead-In et le Lead-Out", "Remplir les échantillons manquants avec du silence", _
            "Supprimer les blocs silencieux de début et de fin", "Correction du décalage de lecture", "Échantillons nuls utilisés dans le calcul des CRC", "Gestion des silences", _
            "Mode de lecture", "Non détectés, donc ajoutés à la piste précédente", "Ajoutés à la piste précédente", "Ajoutés à la piste suivante", _
            "Ignorés", "Il y a eu des erreurs", "CRC de copie", "CRC de test", "Copie", "Piste", _
            "Correction combinée des décalages lecture/écriture", "Qualité de la plage", _
            "Qualité de la piste", "Problème de synchronisation", "Position suspecte", _
            "Copie interrompue", "Plage sélectionnée", "Nom de fichier", _
            "Longueur du pré-gap", "Français", "French"))
        ' Polish goes to index 2. Its last two strings name the language in Polish and in English,
        ' like every entry.
        LOGLangs.Add(New sLOGTrans("Tak", "Nie", "Seryjny", "Szybki", "Paranoiczny", "Bezpieczny", _
            "Bezpieczny bez C2, dokładny strumień, bez wyłączania bufora", "Bezpieczny bez C2, bez dokładnego strumienia, wyłączanie bufora", "Bezpieczny z C2, dokładny strumień, bez wyłączania bufora", _
            "Bezpieczny z C2, dokładny strumień, wyłączanie bufora", "Bezpieczny bez C2, dokładny strumień, wyłączanie bufora", "Plik logu ekstrakcji EAC", "Używaj dokładnego strumienia", _
            "Wyłącz bufor audio", "Używaj wskaźników C2", "Czytaj w Lead-In i Lead-Out", "Wypełnij brakujące próbki offsetu ciszą", _
            "Usuń ciche bloki na początku i końcu", "Korekcja offsetu odczytu", "Zerowe próbki używane do obliczania CRC", "Obsługa przerw", _
            "Tryb odczytu", "Nie wykryto, więc dołączono do poprzedniej ścieżki", "Dołączone do poprzedniej ścieżki", "Dołączone do następnej ścieżki", _
            "Pominięte", "Wystąpiły błędy", "CRC kopii", "CRC testu", "Kopia", "Ścieżka", _
            "Połączona korekcja offsetu odczytu/zapisu", "Jakość zakresu", _
            "Jakość ścieżki", "Problem z taktowaniem", "Podejrzana pozycja", _
            "Kopia przerwana", "Wybrany zakres", "Nazwa pliku", _
            "Długość pre-gap", "Polski", "Polish"))
        ' Russian goes to index 3, with the same 41 strings in the same order as the other
        ' entries.
        LOGLangs.Add(New sLOGTrans("Да", "Нет", "Пакетный", "Быстрый", "Параноидальный", "Достоверность", _
            "Достоверность без C2, точный поток, без отключения кэша", "Достоверность без C2, без точного потока, отключение кэша", "Достоверность с C2, точный поток, без отключения кэша", _
            "Достоверность с C2, точный поток, отключение кэша", "Достоверность без C2, точный поток, отключение кэша", "Отчёт EAC об извлечении", "Использование точного потока", _
            "Отключение кэша аудио", "Использование указателей C2", "Захват в Lead-In и Lead-Out", "Заполнять пропущенные сэмплы тишиной", _
            "Удалять блоки с тишиной в начале и конце", "Коррекция смещения чтения", "Нулевые сэмплы в подсчёте CRC", "Обработка пауз", _
            "Режим чтения", "Не определено, добавлено в предыдущий трек", "Добавление в предыдущий трек", "Добавление в следующий трек", _
            "Пропуск", "Имели место ошибки", "CRC копии", "CRC теста", "Копирование", "Трек", _
            "Комбинированная коррекция смещения чтения/записи", "Качество диапазона", _
            "Качество трека", "Проблема синхронизации", "Подозрительная позиция", _
            "Копирование прервано", "Выбранный диапазон", "Имя файла", _
            "Пауза длиной", "Русский", "Russian"))
        ' English is added last, so it lands at index 4. It is the only entry whose Language and
        ' LanguageEnglish strings are the same word.
        LOGLangs.Add(New sLOGTrans("Yes", "No", "Burst", "Fast", "Paranoid", "Secure", _
            "Secure with NO C2, accurate stream, no disable cache", "Secure with NO C2, no accurate stream, disable cache", "Secure with C2, accurate stream, no disable cache", _
            "Secure with C2, accurate stream, disable cache", "Secure with NO C2, accurate stream, disable cache", "EAC extraction logfile", "Utilize accurate stream", _
            "Defeat audio cache", "Make use of C2 pointers", "Overread into Lead-In and Lead-Out", "Fill up missing offset samples with silence", _
            "Delete leading and trailing silent blocks", "Read offset correction", "Null samples used in CRC calculations", "Gap handling", _
            "Read mode", "Not detected, thus appended to previous track", "Appended to previous track", "Appended to next track", _
            "Left out", "There were errors", "Copy CRC", "Test CRC", "Copy", "Track", _
            "Combined read/write offset correction", "Range quality", _
            "Track quality", "Timing problem", "Suspicious position", _
            "Copy aborted", "Selected range", "Filename", _
            "Pre-gap length", "English", "English"))

        ' XLD wording is kept as plain fields of one sXLDLOG, not as a list, so there is one
        ' language only. A repeated call writes the same values again instead of adding to
        ' anything.
        XLDLOGLangs.ReadOffsetCorrection = "Read offset correction"
        XLDLOGLangs.UseCDParanoiaMode = "Use cdparanoia mode"
        XLDLOGLangs.DisableAudioCache = "Disable audio cache"
        XLDLOGLangs.MakeUseOfC2Pointers = "Make use of C2 Pointers"
        XLDLOGLangs.UsedDrive = "Used drive"
        ' The plain CRC32 label below is a prefix of this test-run label, so a line with the
        ' test-run label also begins with the plain one.
        XLDLOGLangs.CRC32HashTestRun = "CRC32 hash (test run)"
        XLDLOGLangs.CRC32Hash = "CRC32 hash"
        XLDLOGLangs.ReadError = "Read error"
        XLDLOGLangs.InconsistencyInErrorSectors = "Inconsistency in error sectors"
        ' The Tracks field holds the singular word "Track"; the next field holds the label for the
        ' whole disc.
        XLDLOGLangs.Tracks = "Track"
        XLDLOGLangs.AllTracks = "All Tracks"
    End Sub
End Module
