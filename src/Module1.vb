''' <summary>
''' Maps a keyword taken from the process's command line to a web page address, opens it, then ends
''' the whole application. GetCommandLineArgs splits the raw argument text on slashes, and Main
''' switches on the first piece. Any exception in either step ends the program without opening
''' anything.
''' </summary>
Module Module1
    Public Sub Main()
        Try
            ' Fallback page used when the first piece matches none of the keywords below,
            ' including when the command line is empty.
            Dim sURL As String = "http://www.evlarix.example"
            ' Only the text before the first slash counts, and it must equal a Case label; for
            ' example "Buy_DJMusicMixer/x" selects the purchase page, while "/Buy" yields an empty
            ' first piece and falls back to the default.
            Select Case GetCommandLineArgs()(0)
                Case "DJMusicMixer"
                    sURL = "http://www.evlarix.example/dj-music-mixer.html"
                Case "DJAudioEditor"
                    sURL = "http://www.evlarix.example/dj-audio-editor.html"
                Case "VideoConverterPro"
                    sURL = "http://www.evlarix.example/video-converter-pro.html"
                Case "AudioConverter"
                    sURL = "http://www.evlarix.example/audio-converter.html"
                Case "PCImageEditor"
                    sURL = "http://www.evlarix.example/pc-image-editor.html"
                Case "GIFToFlashConverter"
                    sURL = "http://www.evlarix.example/gif-to-flash-converter.html"
                Case "Uninstall_DJMusicMixer"
                    sURL = "http://www.evlarix.example/uninstall/dj-music-mixer.html"
                Case "Uninstall_DJAudioEditor"
                    sURL = "http://www.evlarix.example/uninstall/dj-audio-editor.html"
                Case "Uninstall_PCImageEditor"
                    sURL = "http://www.evlarix.example/uninstall/pc-image-editor.html"
                Case "Uninstall_GIFToFlashConverter"
                    sURL = "http://www.evlarix.example/uninstall/gif-to-flash-converter.html"
                Case "Update_DJMusicMixer"
                    sURL = "http://www.evlarix.example/download/update-dj-music-mixer.html"
                Case "Update_DJAudioEditor"
                    sURL = "http://www.evlarix.example/download/update-dj-audio-editor.html"
                Case "Update_PCImageEditor"
                    sURL = "http://www.evlarix.example/download/update-pc-image-editor.html"
                Case "Update_GIFToFlashConverter"
                    sURL = "http://www.evlarix.example/download/update-gif-to-flash-converter.html"
                Case "Buy_DJMusicMixer"
                    sURL = "http://www.evlarix.example/purchase/buy-dj-music-mixer.html"
                Case "Buy_DJAudioEditor"
                    sURL = "http://www.evlarix.example/purchase/buy-dj-audio-editor.html"
                Case "Buy_GIFToFlashConverter"
                    sURL = "http://www.evlarix.example/purchase/buy-gif-to-flash-converter.html"
                Case "Help_DJMusicMixer"
                    sURL = "http://www.evlarix.example/support/dj-music-mixer-help.html"
                Case "Help_DJAudioEditor"
                    sURL = "http://www.evlarix.example/support/dj-audio-editor-help.html"
                Case "Help_GIFToFlashConverter"
                    sURL = "http://www.evlarix.example/support/gif-to-flash-converter-help.html"
                Case "GooglePlus"
                    sURL = "http://plus.google.com/+Evlarix"
                Case "Facebook"
                    sURL = "http://www.facebook.com/EvlaRix"
                Case "Twitter"
                    sURL = "http://twitter.com/EvlaRix"
                Case "Buy"
                    sURL = "http://www.evlarix.example/buy.html"
                Case "ContactUs"
                    sURL = "http://www.evlarix.example/support.html"
                Case "EULA"
                    sURL = "http://www.evlarix.example/license-policy.html"
            End Select
            ' Opens the chosen address through Process.Start; End then stops the whole application
            ' at once, including the calling form.
            Process.Start(sURL)
            End
        Catch ex As Exception
            End
        End Try
    End Sub
    Public Function GetCommandLineArgs() As String()
        Try
            Dim args() As String
            Dim commandLine As String

            Const separator As String = "/"
            ' Command$ gives only the argument text after the program name, so element 0 of the
            ' split is the text up to the first slash.
            commandLine = Command$()
            ' Split on an empty string still returns one empty element, so index 0 in Main exists
            ' even with no arguments.
            args = commandLine.Split(separator.ToCharArray())

            Return args
        Catch ex As Exception
            ' A Nothing result makes the indexing in Main throw, and its Catch turns that into a
            ' silent exit.
            Return Nothing
        End Try
    End Function
End Module
