' Supplies helper routines for the copy form: a table of numbered error messages, a buffered file
' copy that drives a progress bar, a two-stage cancel button and a lookup of the temp folder. The
' copy updates XPBar0 and yields to the message loop after each 1 KB block, so clicks on the
' cancel button are handled while a copy runs. The cancel handler sets the shared userStop flag on
' its first click. Once its caption has changed, a later click deletes out.wma from the temp
' folder and closes the form.
Imports System.Runtime.InteropServices

Partial Public Class FrmCopy
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Fills sLastError so that an error code can be used directly as an index to its message.
	''' Index 100 is the highest assigned, so the array needs at least 101 slots. Indexes 69 to 90
	''' get empty text, and 91 to 97 are not touched here.
	''' </summary>
	Public Sub MakeErrorList()
		sLastError(0) = "Encrypted file is missing."
		sLastError(1) = "Unknown encryption method specified in encrypted file."
		sLastError(2) = "Unsupported audio file signature."
		sLastError(3) = "File is corrupted or not an audio file."
		sLastError(4) = "File was missing or unreadable. It may be open in another program."
		sLastError(5) = "The AudioOutputFormat or AudioInputFormat property is set to an unsupported format."
		sLastError(6) = "ACM conversion error."
		sLastError(7) = "Windows does not contain the appropriate ACM Codec to read/write the audio data."
		sLastError(8) = "This codec cannot convert to this sample format."
		sLastError(9) = "Source audio is not in PCM format."
		sLastError(10) = "Not enough free memory to perform conversion. Try closing other programs before running the application."
		sLastError(11) = "This sample format is not supported for this type of file."
		sLastError(12) = "Data chunk of the source WAV file is larger than 630 MB."
		sLastError(13) = "Incorrect use of the conversion routine."
		sLastError(14) = "File is not a valid MP3 file."
		sLastError(15) = "Error seeking in file, or file is damaged."
		sLastError(16) = "File is too big for the conversion process. Must be less than 2GB."
		sLastError(17) = "Cannot enumerate codecs. Cannot access the list of codecs for this conversion."
		sLastError(18) = "Conversion already in progress. Internal error."
		sLastError(19) = "Cannot Read/Write to/from the file. Likely the file is in use by another application. Check permissions."
		sLastError(20) = "Source file was not found."
		sLastError(21) = "File is already eliminating the clicks and pops."
		sLastError(22) = "Fade direction not or incorrectly specified."
		sLastError(23) = "Destination file already exists."
		sLastError(24) = "Bit rate is out of the acceptable range for this method of delivery"
		' Chr(34) is the double-quote character, used here and below to put quoted text inside a
		' message.
		sLastError(25) = "The App requires a StartFadeInHMSmm array of exactly 4 elements.For example, " + Chr(34) + "0, 0, 0, 0" + Chr(34) + " where the values represent (hours, minutes, seconds, milliseconds). If no milliseconds, specify "
		sLastError(26) = "Source audio is a stream"
		sLastError(27) = "This feature is not authorized"
		sLastError(28) = "Destination filename not specified"
		sLastError(29) = "File is too big for the conversion process. Source file is larger than 4GB."
		sLastError(30) = "Predicted file length is larger than 2GB making the file unusable. Try converting to an audio format with a larger bitrate to reduce the file size."
		sLastError(31) = "Play length files are negative. Check the StartFadeInHMSmm value and/or the CuePointA and CuePointB values, and make sure they are consistent."
		sLastError(32) = "Output data chunk is over 2GB making the file header invalid and therefore the conversion could not complete. Convert to a different audio file type with a larger bit rate to reduce file size."
		sLastError(33) = "Could not seek during the writing of the streaming file header. Internal error."
		sLastError(34) = "Could not write during the writing of the streaming file header. Internal error."
		sLastError(35) = "Could not flush buffer during the writing of the streaming file header. Internal error."
		sLastError(36) = "Could not write to file during the writing of the streaming file header. Internal error."
		sLastError(37) = "Invalid file signature. Authorization problem. App probably on a server, or the user did not remove Zip flags from the DLL file properties."
		sLastError(38) = "File is DRM protected"
		sLastError(39) = "File failed the decryption process. This may be the result of a corrupted file or an incorrect decryption password."
		sLastError(40) = "Decryption failed."
		sLastError(41) = "Corrupted or invalid audio data was found in this file."
		sLastError(42) = "Sample format not set to Bits16."
		sLastError(43) = "Could not find today's date and time necessary for authentication."
		sLastError(44) = "Could not authenticate."
		sLastError(45) = "Trying to open too many files. Try closing other programs to free up available system memory."
		sLastError(46) = "Cannot play a file that has Dolby Digital audio without the proper license."
		sLastError(47) = "There is no selected item in the list."
		sLastError(48) = "Source audio sample rate must be 44100 and not more than two channels to convert to AAC/MPEG-4 or MP3 audio."
		sLastError(49) = "Audio in MP3HDP file not encoded in XPW1 format."
		sLastError(50) = "Audio in MP3HDP file has a sample rate not equal to 44100."
		sLastError(51) = "Audio in MP3HDP file has a bit rate greater than 128 Kbps."
		sLastError(52) = "Audio in MP3HDP file has a playback length less than 1 second."
		sLastError(53) = "Tags in the MP3HDP file are missing."
		sLastError(54) = "Tags in the MP3HDP file are incomplete."
		sLastError(55) = "This is not a valid MP3HDP file."
		sLastError(56) = "Valid for only 30 days after the date the file was first played."
		sLastError(57) = "Output data chunk has an incorrect header. Indicates that you probably did not close and save previous audio data. The audio data must be closed using SaveAudioData before adding a second chunk of audio data.. You must close and save the " + Chr(34) + "frames are not completely interleaved" + Chr(34) + " or " + Chr(34) + "cannot set file format to 2 channel MS Audio Stereo" + Chr(34)
		sLastError(58) = "Not a registered copy of " + Chr(34) + "The Bomb" + Chr(34) + " and the " + Chr(34) + "StopBombPlayWhenMediaEnds" + Chr(34) + " option is set to Smart."
		sLastError(59) = "File is not a WAV or AU file or could not be read."
		sLastError(60) = "Only one multichannel file can be written at a time"
		sLastError(61) = "Attempting to set the number of channels to 3 or 5 in the wrong order."
		sLastError(62) = "Could not find the Windows activations files on the system. Try removing the activation using RemoveActivationKey and then entering your product key in the Help menu on the player."
		sLastError(63) = "Activation folder is not writable. Trying changing folder permissions to Full Control on Vista and up, and Write on XP."
		sLastError(64) = "Could not generate the path to the Windows activation files."
		sLastError(65) = "File grew during the conversion process to become greater than 4GB. Try a lower bit rate, but see if it is a bug in Windows Media Audio."
		sLastError(66) = "Using a VBR AAC bit rate in combination with a VBR Windows Media bit rate is not supported."
		sLastError(67) = "File length was not long enough for lossless compression. Try an unencrypted WAV file that is at least 6000 samples."
		sLastError(68) = "Trying to play lossless compressed WAV when not licensed to do so."
		sLastError(69) = ""
		sLastError(70) = ""
		sLastError(71) = ""
		sLastError(72) = ""
		sLastError(73) = ""
		sLastError(74) = ""
		sLastError(75) = ""
		sLastError(76) = ""
		sLastError(77) = ""
		sLastError(78) = ""
		sLastError(79) = ""
		sLastError(80) = ""
		sLastError(81) = ""
		sLastError(82) = ""
		sLastError(83) = ""
		sLastError(84) = ""
		sLastError(85) = ""
		sLastError(86) = ""
		sLastError(87) = ""
		sLastError(88) = ""
		sLastError(89) = ""
		sLastError(90) = ""

		sLastError(98) = "Not a valid audio format or no audio data in the XML file."
		sLastError(99) = "Cannot set the bit rate to less than 8 bits"
		sLastError(100) = "Only one audio stream can be written to a .DJP file at a time"
	End Sub

	''' <summary>
	''' Copies sSource to sDest in 1024-byte blocks and shows progress as a percentage on XPBar0.
	''' The result is empty after a full copy, and is "FileCopy failed. " followed by the exception
	''' text when anything throws, so callers check the string instead of catching.
	''' </summary>
	Private Function FileCopyBuffer(ByVal sSource As String, ByVal sDest As String) As String
		Dim nCopied As Long
		Dim nToCopy As Long
		Try
			nCopied = 0
			' The total size read up front is the denominator of the percentage. An empty source
			' makes the first Read return 0, so the loop never runs and no division by zero
			' happens.
			nToCopy = New IO.FileInfo(sSource).Length

			Using inStream As New IO.FileStream(sSource, IO.FileMode.Open)
				' FileMode.Create replaces any existing destination file, truncating it to zero
				' length first.
				Using outStream As New IO.FileStream(sDest, IO.FileMode.Create)
					' Create a buffer to act as the bucket to transfer data
					Dim buffer(1023) As Byte
					' This is a priming read: the loop condition tests the count from the previous
					' read, so the first block must be read before the loop is entered.
					Dim get_cnt As Integer = inStream.Read(buffer, 0, 1024)

					' Start at the top of the stream and copy it to the 
					' bottom of the out stream in 1k chunks
					Do While get_cnt > 0
						' Only get_cnt bytes are written, because the final block is usually
						' shorter than the buffer.
						outStream.Write(buffer, 0, get_cnt)
						get_cnt = inStream.Read(buffer, 0, 1024)
						' The counter grows by a full 1024 even after a short last block, so it
						' can pass the real size; Math.Min on the next line caps it.
						nCopied += 1024
						' For a 2500-byte file the first pass gives 1024/2500*100 = 40.96, shown
						' as 41. The second gives 81.92, shown as 82. On the third pass 3072 is
						' capped to 2500, giving 100. The Double result is converted to the bar's
						' Integer value.
						XPBar0.Value = (Math.Min(nCopied, nToCopy) / nToCopy) * 100
						' Pending window messages are processed here, so the bar repaints and
						' button clicks, including those on cmdCancel, are handled during the
						' copy.
						System.Windows.Forms.Application.DoEvents()
					Loop
					outStream.Close()
				End Using
				inStream.Close()
			End Using
			Return ""
		Catch e As Exception
			' Any failure ends up here, such as a missing source, denied access or a failed write.
			' A partly written destination file stays on disk.
			Return "FileCopy failed. " + e.Message()
		End Try
	End Function

    ''' <summary>
    ''' The button works in two stages. While its caption is "Cancel", a click only sets userStop
    ''' and relabels and disables the button, so the running work can finish. With any other
    ''' caption, a click removes the temp out.wma and closes the form. The numeric line labels let
    ''' Erl report where an error happened.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        On Error GoTo ErrorHandler

100:    Me.lblCurrentFile.Text = ""
102:    If cmdCancel.Text = "Cancel" Then
104:        userStop = True
106:        Me.lblCopying.Text = "Cancelling.  Please wait..."
108:        cmdCancel.Text = "Finishing..."
            cmdCancel.Enabled = False
        Else
110:        On Error Resume Next
            ' Because of Resume Next, a missing or locked out.wma is ignored instead of reaching
            ' ErrorHandler. On Error GoTo 0 then turns error handling off, so an error raised by
            ' Me.Close is not caught by this routine.
            Kill(GetTempDirectory() + "\out.wma")
            On Error GoTo 0
112:        Me.Close()
        End If
        ' Keeps normal flow from falling into the handler below.
        Exit Sub

ErrorHandler:
        ' Erl gives the last numeric label before the failing statement, for example 104 if
        ' setting userStop failed. Resume Next then carries on with the following statement.
        DebugLog(Err.Description + " in FormMain.cmdCancel_Click at line " + CStr(Erl))
        Resume Next
    End Sub

	Public Function GetTempDirectory() As String
		' Returns the Temp environment variable unchanged, so callers add their own backslash and
		' file name.
		Return System.Environment.GetEnvironmentVariable("Temp")
	End Function

End Class
