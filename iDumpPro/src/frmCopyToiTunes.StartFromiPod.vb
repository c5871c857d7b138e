' Runs the copy of the chosen iPod tracks into the iTunes add-folder from a timer on the copy
' form. In the per-track body, each entry of _CopyTracks is checked on the device. It is then
' either copied byte for byte or handed to audioSoundRecorder1 to convert. A cover picture is then
' taken from the track's own artwork or fetched by artist and album, and TagLib writes the track's
' fields and that picture into the new file. Format and quality are read from frmStart's combo
' boxes once, before the loop, so one set of recorder settings serves all tracks. _gCancel is
' checked after each track, and _bInCopyFunction stays True from before the loop until the closing
' steps.
Imports System.IO
Imports System.Threading

Partial Public Class frmCopyToiTunes
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Runs the whole copy on the UI thread, once per start, through CopyiPodTracksToLibrary, which copies
	''' each track into the library's music folder and adds it to the library; the older folder
	''' copy below that call is not reached. The timer is switched off first
	''' because the loop below calls DoEvents many times, and a live timer could tick again and
	''' start a second copy inside the first. The numbered labels must stay: the GoTo jumps and
	''' Erl() in the crash log depend on them.
	''' </summary>
	Private Sub tmrStart_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStart.Tick

		' Emptied once each conversion error is listed. It starts as Nothing, and VB treats
		' Nothing = "" as True, so each conversion error sets the message text.
		Dim sInitialString As String
		' These two are joined into the names of the temporary cover-picture files built for each
		' track, both for artwork read from the track and for a fetched cover.
		Dim sAlbumGUID As String
		Dim sCoverGUID As String

		'Stop the timer.
		10: tmrStart.Enabled = False
		' The iPod's tracks go into the iTunes library through CopyiPodTracksToLibrary.
		CopyiPodTracksToLibrary()
		' Returning here leaves the progress bars, labels, tmrTimer1 and _bInCopyFunction as
		' CopyiPodTracksToLibrary leaves them, because the reset and closing steps below belong to
		' this method's own body.
		Exit Sub

		20: XPBar0.Value = 0
		30: XPBar1.Value = 0
		40: XPBar2.Value = 0

		' The three banner lines are written only when _DebugMode is set. They bracket the run
		' with the matching closing banner written after the summary steps.
		If _DebugMode Then DebugLog(("--------------------------------------------------------------------")) ' Logging
		If _DebugMode Then DebugLog(("..frmCopyToiTunes.tmrStart_Tick"))
		If _DebugMode Then DebugLog(("--------------------------------------------------------------------"))

		50: If frmStart.mnuCopyModeFull.Checked = True Then
			60: _iPod.FileSystem.FailsafeMode = True
			70:
		Else
			80: _iPod.FileSystem.FailsafeMode = False
			90:
		End If

		100: Try
			110: If _DebugMode Then DebugLog(("..Get conversion format method"))
			120: If _DebugMode Then DebugLog(("..Convert format + (" & _iTunesAutomaticallyAddtoiTunesFolder))

			200: tmrTimer1.Enabled = True

			210: Dim sFileType As String = ""
			' The quality text is only written to the debug log. The MP3 and AAC branches read
			' frmStart.cboDestiTunesQuality.Text again to pick their settings.
			Dim sConversionQuality As String = ""
			220: Dim bConvert As Boolean = True
			230: Dim sExtension As String = ""
			240: Dim sTargetPath As String = ""
			250: Dim bPause As Boolean = False

			260: _bInCopyFunction = True
			270:
			280: With frmStart
				290: sFileType = .cboDestiTunesConversion.Text
				300: sConversionQuality = .cboDestiTunesQuality.Text
				310: Select Case sFileType
					' No encoding here. bConvert False makes each track a plain
					' device copy, and the extension is later taken from each source file. Any
					' text not listed below leaves bConvert True and sExtension
					' empty, so the track still goes through the recorder and the output name
					' has no extension.
					Case "Preserve Format" ' Near Lossless EXCELLENT Quality
						320: bConvert = False
						330: sExtension = ""
						340:
					' A WAV run sets the recorder to write WAV, but the tag and cover step further
					' down is skipped when sFileType is "WAV", so these files get neither tags nor
					' a cover picture.
					Case "WAV"
						350: sExtension = ".wav"
						360: audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_WAV
						370: audioSoundRecorder1.EncodeFormats.WAV.EncodeMode = AudioSoundRecorder.enumWavEncodeModes.OneStep
						380:
					' Only "WAV" is left out of tagging, so AIFF output still goes through TagLib.
					' Any exception it raises there is caught and dropped, and the track still
					' counts toward the progress bar.
					Case "AIFF"
						390: sExtension = ".aiff"
						400: audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AIFF
						410: audioSoundRecorder1.EncodeFormats.AIFF.EncodeMode = AudioSoundRecorder.enumAIFFEncodeModes.OneStepForceNoLibrary
						420:
					' The extension chosen in each branch becomes the suffix of sNewfileName.
					' TagLib.File.Create later picks its reader from that file, so the suffix must
					' match what the recorder actually writes.
					Case "CAF"
						430: sExtension = ".caf"
						440: audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_CAF
						450: audioSoundRecorder1.EncodeFormats.CAF.EncodeMode = AudioSoundRecorder.enumCAFEncodeModes.OneStep
						460:
					' Only the exact texts "GOOD", "BETTER" and "BEST" set Preset, to 3, 2 and 1.
					' Any other quality text leaves Preset at whatever value the recorder already
					' holds.
					Case "MP3"
						470: sExtension = ".mp3"
						480: audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_MP3
						490: audioSoundRecorder1.EncodeFormats.MP3.EncodeMode = AudioSoundRecorder.enumMp3EncodeModes.UseCbr
						500: If frmStart.cboDestiTunesQuality.Text = "GOOD" Then
							510: audioSoundRecorder1.EncodeFormats.MP3.Preset = 3 ' GOOD Quality
							520:
						ElseIf frmStart.cboDestiTunesQuality.Text = "BETTER" Then
							530: audioSoundRecorder1.EncodeFormats.MP3.Preset = 2 ' BETTER Quality
							540:
						ElseIf frmStart.cboDestiTunesQuality.Text = "BEST" Then
							550: audioSoundRecorder1.EncodeFormats.MP3.Preset = 1 ' BEST Quality
							560:
						End If
						570:
					' WrapInMP4 is set together with the ".m4a" extension. Quality is set to 500,
					' 300 or 200 for "GOOD", "BETTER" and "BEST"; any other text leaves the
					' recorder's current Quality as it is.
					Case "AAC"
						580: sExtension = ".m4a"
						590: audioSoundRecorder1.EncodeFormats.ForRecording = AudioSoundRecorder.enumEncodingFormats.ENCODING_FORMAT_AAC
						600: audioSoundRecorder1.EncodeFormats.AAC.EncodeMode = AudioSoundRecorder.enumAacEncodeModes.OneStep
						610: audioSoundRecorder1.EncodeFormats.AAC.WrapInMP4 = True
						620: If frmStart.cboDestiTunesQuality.Text = "GOOD" Then
							630: audioSoundRecorder1.EncodeFormats.AAC.Quality = 500 ' GOOD Quality
							640:
						ElseIf frmStart.cboDestiTunesQuality.Text = "BETTER" Then
							650: audioSoundRecorder1.EncodeFormats.AAC.Quality = 300 ' BETTER Quality
							660:
						ElseIf frmStart.cboDestiTunesQuality.Text = "BEST" Then
							670: audioSoundRecorder1.EncodeFormats.AAC.Quality = 200 ' BEST Quality
							680:
						End If
						690:
				End Select
				700:
			End With
			710: If _DebugMode Then DebugLog(("..File type selected: " & sFileType & " . Quality selected: " & sConversionQuality))
			720:
			730: Dim iCount As Long = 0
			740: Dim bConvertCancelled As Boolean = False
			750: Dim dtStartTime As String = ""
			Dim sRegString As String = ""
			Dim sAacAbmTime As String = ""
			Dim sFailedTimeLogMessage As String = ""
			Dim sFailedLogDebugMessage As String = ""
			Dim iTunesFolder As String = ""
			760: dtStartTime = GetTime()
			770: Dim sNewfileName As String = ""
			780: If frmStart.mnuCopyModeBuffer.Checked = True Then
				790: _iPod.FileSystem.FailsafeMode = False
				800:
			Else
				810: _iPod.FileSystem.FailsafeMode = True
				820:
			End If

			1280: Dim lastseconds As Long = Second(Date.Now)
			1290: For Each oTrack In _CopyTracks

				' Selecting and scrolling to the track in frmStart's list only shows the user
				' where the copy is. Any exception from those calls is swallowed so the track is
				' still copied.
				Try
					1292: frmStart.olvSongs.DeselectAll()
					1294: frmStart.olvSongs.EnsureModelVisible(oTrack)
					1296: frmStart.olvSongs.SelectObject(oTrack, True)

				Catch ex As Exception

				End Try

				1300: XPBar0.Value = 0

				1310: If _DebugMode Then DebugLog(("..It " & oTrack.Title))

				1320: Dim ProgressPercentageWAV As Boolean = False
				1330: Dim sPathonCD As String = ""
				1340: Dim oriFileName As String = ""
				1350: iCount += 1
				1360: lblCopying.Text = "Copying File " & iCount & " of " & _CopyTracks.Count

				1370: lblCurrentFile.Text = oTrack.Artist & " - " & oTrack.Title
				1380: Application.DoEvents()
				1390: If _DebugMode Then DebugLog(("..Creating Destination Path"))
				1400: If Trim(oTrack.FilePath) = "" Or InStr(oTrack.FilePath, "ipod", CompareMethod.Text) = 0 Then
					1410: lstErrors.Items.Add(GetTime() & " Cannot locate file to Copy for ")
					1420: lstErrors.Items.Add(GetTime() & " : " & oTrack.Title & " by " & oTrack.Artist)
					1430: DebugLog(("Cannot locate file to Copy for "))
					1440: DebugLog("Track: " & oTrack.Title & " | by | " & oTrack.Artist)
					1450:
				Else
					1470: If Not _iPod.FileSystem.FileExists(_iPod.FileSystem.DriveLetter & oTrack.FilePath) Then
						1480: lstErrors.Items.Add(GetTime() & " FILE MISSING: ")
						1490: lstErrors.Items.Add(GetTime() & " : " & oTrack.Title & " by " & oTrack.Artist)
						1500: DebugLog(("Cannot locate file to Copy for "))
						1510: DebugLog("Track: " & oTrack.Title & " | by | " & oTrack.Artist)
						1520:
					Else
						1570:
						1580: sNewfileName = ""
						1590: If frmStart.cboDestiTunesConversion.Text = "Preserve Format" Then
							1600: sExtension = Path.GetExtension(oTrack.FilePath)
							1610:
						End If
						1620: If _DebugMode Then DebugLog(("..Checking Extension " & sExtension))
						' The destination name comes from the artist and the title. A later
						' track with the same artist and title gets the same path, so the
						' File.Exists check skips it with no entry in the error list. Existing
						' files are never overwritten.
						Dim sCleanArtistTitle As String

						1650: sCleanArtistTitle = GetCleanFile(Trim(oTrack.Artist & " " & oTrack.Title), False, True)
						1700: sNewfileName = _iTunesAutomaticallyAddtoiTunesFolder & "\" & sCleanArtistTitle & sExtension

						1720: sNewfileName = GetDosPath(sNewfileName)

						' 1/30/15
						1730:
						' The parent folder of the destination file is created when missing. A
						' failed create is only logged, so the problem surfaces at the device
						' copy, whose Catch lists the error and jumps to label 4830, or at the
						' recorder start.
						Dim fInfo As DirectoryInfo
						Dim destinationFolderName As String
						1740: fInfo = Directory.GetParent(sNewfileName)

						1750: destinationFolderName = fInfo.FullName

						1760: If Not Directory.Exists(destinationFolderName) Then
							1770: Try
								1780: Directory.CreateDirectory(destinationFolderName)
								1790:
							Catch ex As Exception
								1800: DebugLog("..Create folder failed : " & ex.Message)
								1810:
							End Try
							1820:
						End If

						1830: If File.Exists(sNewfileName) Then
						Else
							1840: If Not bConvert Then
								1850: If _DebugMode Then DebugLog("..<<frmStart.copyDevicePathToPCPath>>:  DriveLetter " & _iPod.FileSystem.DriveLetter & oTrack.FilePath & " to " & sNewfileName)
								1860: Try
									1870: _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oTrack.FilePath, sNewfileName)
									1880: If _DebugMode Then DebugLog(("..Transfer successful."))
									1890:
								Catch ex As Exception
									1900: lstErrors.Items.Add(GetTime() & " - Error Copying file: " & ex.Message)
									1910: lstErrors.Items.Add(GetTime() & " - Cannot locate file to Copy ")
									1920: DebugLog(("Error Copying File - Error: " & ex.Message))
									1930: GoTo 4830
								End Try
								1950:
							Else
								' FIRST COPY TO TEMP FOLDER
								1960: Dim sConvertSource As String = GetTempFileGUID() & System.IO.Path.GetExtension(oTrack.FilePath)
								1970: If _iPod.FileSystem.DriveLetter = "/" Then
									1980: If _DebugMode Then DebugLog("..<<frmStart.copyDevicePathToPCPath>>:  DriveLetter " & _iPod.FileSystem.DriveLetter & oTrack.FilePath & " to " & sConvertSource)
									1990: Try
										2000: _iPod.FileSystem.CopyFileFromDevice(_iPod.FileSystem.DriveLetter & oTrack.FilePath, sConvertSource)
										2010: If _DebugMode Then DebugLog(("..Transfer successful."))
										2020:
									Catch ex As Exception
										2030: lstErrors.Items.Add(GetTime() & " - Error Copying file: " & ex.Message)
										2040: lstErrors.Items.Add(GetTime() & " - Cannot locate file to Copy ")
										2050: DebugLog(("Error Copying File - Error: " & ex.Message))
										2060: GoTo 4830
									End Try
									2080:
								Else
									2090: XPBar0.Value = 100
									' On this branch there is no temporary copy. The recorder
									' reads the track in place from the device path, so the first
									' bar is marked full at once and DoEvents lets it repaint
									' before the conversion resets it to 0.
									Application.DoEvents()
									2100: sConvertSource = _iPod.FileSystem.DriveLetter & oTrack.FilePath
									2110:
								End If

								2120: booCdRequestPictureFailed = False
								2130: bExportCompleted = False
								2140: XPBar0.Value = 0
								2150: lblCurrentFile.Text = "Convert: " & Strings.Left(oTrack.Title, 60).Trim & "..."
								2160: Application.DoEvents()
								2170: If _DebugMode Then DebugLog(("..Set iTunes_ConvertCopyAllFiles to True and invoke the iTunes export from file method"))
								2180: If audioSoundRecorder1.StartFromFile(sNewfileName, sConvertSource) <> AudioSoundRecorder.enumErrorCodes.ERR_NOERROR Then
									2190: If _DebugMode Then DebugLog(("..AudioSoundRecorder1.StartFromFile returns an error so start over" & audioSoundRecorder1.LastError.ToString))
									' *** Error returned ***
									2200: Try
										2210: If sInitialString = "" Then
											' Each failure is listed as "...: X.", where X is
											' that track's error.
											' After StartFromFile succeeds, the loop waits with
											' DoEvents until bExportCompleted is True, with no
											' time limit. It then waits about 0.5 s more (50 ×
											' 10 ms).
											sInitialString = "Uh oh, we've got an error: " & audioSoundRecorder1.LastError.ToString
										End If
										2220: sInitialString &= "." ' There are more errors
										2230: lstErrors.Items.Add(sInitialString)
										sInitialString = ""
										2240:
									Catch ex As Exception
										2250:
									End Try
									2260:
								Else
									' *** No Error so far ***
									' *** Wait for the export to finish ***
									2280: While (bExportCompleted = False)
										2290: Application.DoEvents() ' Keep current ObjLV and Progressbar responsive
										2300:
									End While
									2310:
									2320: For i As Integer = 1 To 50
										2330: Thread.Sleep(10)
										2340: Application.DoEvents()
										2350:
									Next
								End If
								' 1/5/14
								2360: If audioSoundRecorder1.LastError = -83 Then
									2370: lstErrors.Items.Add(GetTime() & " - ERROR -83 : SKIPPING : " & oTrack.Title)
									2380: DebugLog("ERROR -83 : SKIPPING : " & oTrack.Title)
									2390:
								Else
									2400: If _DebugMode Then DebugLog(("..Copy appears to have succeeded...transfer successful"))
									2410:
								End If

								2420:
							End If

							2430: Dim sCount As Long = 0
							' The artwork loop keeps the index of the widest image. The strict ">"
							' keeps the earlier one on ties: widths 100, 300, 300 give index 1. If
							' no image is wider than 0, index 0 is used. Both values start again
							' at 0 for each track, because a Dim with an initializer inside the
							' loop runs on every pass.
							Dim iLargestPicture As Long = 0
							Dim iLargestWidth As Long = 0
							2440: sPicPath = GetTempDirectory() & "\" & sAlbumGUID & "." & sCoverGUID & ".jpg"
							'jpg file type in artwork likely represent different artwork sizes
							2450: Try
								2460: If oTrack.Artwork.Count > 0 Then
									2470: lblCurrentFile.Text = "Reading artwork for " & Strings.Left(oTrack.Title, 90).Trim & "..."
									2480: Application.DoEvents()
									2490: Dim sArtworkFile As String = ""
									2500: iLargestPicture = 0
									2510: Try
										2520: For sCount = 0 To oTrack.Artwork.Count - 1
											2530: If oTrack.Artwork(sCount).Width > iLargestWidth Then
												2540: iLargestWidth = oTrack.Artwork(sCount).Width
												2550: iLargestPicture = sCount
												2560:
											End If
											2570:
										Next

										2580:
									Catch ex As Exception
										2590:
									End Try
									' The widest artwork is loaded and saved to the temporary
									' cover path. On any failure sPicPath is cleared, which sends
									' the track into the online cover lookup below.
									Dim bmTemp As Bitmap
									2600: Try
										2610: bmTemp = oTrack.Artwork(iLargestPicture).LoadFromFile()
										2620: bmTemp.Save(sPicPath)
										bmTemp.Dispose()
										2630:
									Catch ex As Exception
										2640: sPicPath = ""
										2650:
									End Try
									2660:
								Else
									2670: sPicPath = ""
									2680:
								End If
								2690:
							Catch ex As Exception
								2700: sPicPath = ""
								2710:
							End Try
							2720: If sPicPath.Trim() = "" Then
								2730: lblCurrentFile.Text = "Getting Internet CD Cover picture for " & Strings.Left(oTrack.Title, 90) & "..."
								2740: Application.DoEvents()
								2750: Dim sAlbum As String = oTrack.Album
								2760: Dim sArtist As String = oTrack.Artist
								2770: sPicPath = ""
								2780: If _DebugMode Then DebugLog(("..Try to get cd picture"))
								2790: Application.DoEvents()
								2800: Try
									2810: lblCurrentFile.Text = "Getting Internet CD Cover picture for " & Strings.Left(oTrack.Title, 90) & "..."
									2820: Application.DoEvents()
									2830: sPicPath = audioDjStudio1.CdAlbumCoverFileGetSync(oTrack.Artist, oTrack.Album, "", AudioDjStudio.enumCdCoverSizes.COVER_SIZE_MEDIUM)
									2840:
								Catch ex As Exception
									2850: If _DebugMode Then DebugLog("..Error Getting picture - Error: " & ex.Message)
									2860:
								End Try
								2870: If sPicPath.Trim() <> "" And GetFileLength(sPicPath) > 0 Then
									2880: If _DebugMode Then DebugLog(("..Found a picture..update picture on object copy"))
									2890:
								End If

								2900: Dim sBufferCoverPicturePath As String = GetTempDirectory() & "." & sAlbumGUID & "." & sCoverGUID & ".jpg"
								2910: If Trim(sPicPath) <> "" And GetFileLength(sPicPath) > 0 Then
									2920: If File.Exists(sPicPath) Then
										2930: booCdRequestPictureFailed = False
										2940:
										2950: Try
											2960:
											2970: sBufferCoverPicturePath = GetTempDirectory() & "\" & sAlbumGUID & "." & sCoverGUID & ".jpg"
											2980: File.Copy(sPicPath, sBufferCoverPicturePath, True)
											2990:
										Catch ex As Exception
											3000: If _DebugMode Then DebugLog((" Copy Cover Pict from  " & sPicPath & " to " & sBufferCoverPicturePath))
											3010:
										End Try
										3020: If File.Exists(sBufferCoverPicturePath) Then
											3030: sPicPath = sBufferCoverPicturePath
											3040:
										End If
										3050: sBufferCoverPicturePath = ""
										3060:
									Else
										3070: booCdRequestPictureFailed = True
										3080:
									End If
									3090:
								End If
								3100: iLargestPicture = 0
								3110:
							End If
							3120: If sFileType <> "WAV" Then

								3130: Dim sLyrics As String = ""
								3140: Try
									3150: lblCurrentFile.Text = "Updating Tag Information for " & Strings.Left(oTrack.Title, 90) & "..."
									3160: Application.DoEvents()
									3170: Dim tagFile As TagLib.File = TagLib.File.Create(sNewfileName)
									3180: Try
										3190: Try
											3200: tagFile.Tag.Title = oTrack.Title.ToString
											3210:
										Catch ex As Exception
											3220:
										End Try
										3230: Dim sAryPerformers(0) As String
										3240: sAryPerformers(0) = oTrack.Artist
										3250: Try
											3260: tagFile.Tag.Performers = sAryPerformers
											3270:
										Catch ex As Exception
											3280:
										End Try
										3290: Try
											3300: tagFile.Tag.Album = oTrack.Album.ToString
											3310:
										Catch ex As Exception
											3320:
										End Try
										3330: Try
											3340: Dim sAryComposer(0) As String
											3350: sAryComposer(0) = oTrack.Composer.ToString
											3360: tagFile.Tag.Composers = sAryComposer
											3370:
										Catch ex As Exception
											3380:
										End Try
										3390: Try
											3400: Dim sAryGenres(0) As String
											3410: sAryGenres(0) = oTrack.Genre.ToString
											3420: tagFile.Tag.Genres = sAryGenres
											3430:
										Catch ex As Exception
											3440:
										End Try
										3450: Try
											3460: tagFile.Tag.Track = oTrack.TrackNumber
											3470:
										Catch ex As Exception
											3480:
										End Try
										3490: Try
											3500: tagFile.Tag.Year = oTrack.Year
											3510:
										Catch ex As Exception
											3520:
										End Try
										3530: Try
											3540: tagFile.Tag.Comment = oTrack.Comment.ToString
											3550:
										Catch ex As Exception
											3560:
										End Try
										3570: Try
											3580: tagFile.Tag.Disc = oTrack.DiscNumber
											3590:
										Catch ex As Exception
											3600:
										End Try
										3610: Try
											3620: tagFile.Tag.DiscCount = oTrack.TotalDiscCount
											3630:
										Catch ex As Exception
											3640:
										End Try
										3650: Try
											3660: tagFile.Tag.TrackCount = oTrack.AlbumTrackCount
											3670:
										Catch ex As Exception
											3680:
										End Try
										3690: If sLyrics.Trim() <> "" Then
											3700: Try
												3710: tagFile.Tag.Lyrics = sLyrics.ToString
												3720:
											Catch ex As Exception
												3730:
											End Try
											3740:
										End If
										3750: tagFile.Save()

										3760: XPBar0.Value = 100

										' Add artwork to tag
										3770: Try
											3780: If _DebugMode Then DebugLog(("..Saving the cover picture to the media file tag"))
											3790: If GetFileLength(sPicPath) > 50 Then
												3800: Dim picPic As TagLib.Picture = TagLib.Picture.CreateFromPath(sPicPath)
												3810: picPic.Type = TagLib.PictureType.FrontCover
												3820: picPic.Description = "Cover"
												3830: tagFile.Tag.Pictures = New TagLib.IPicture() {picPic}
												3840: tagFile.Save()
												3850: If _DebugMode Then DebugLog(("Tag Saved..Added Picture "))
												3860: lblCurrentFile.Text = "Tag Saved..Added Picture for " & Strings.Left(oTrack.Title, 90) & "..."
												3870: Application.DoEvents()
												3880:
											End If
											3890:
										Catch ex As Exception
											3900: If _DebugMode Then DebugLog(("Capture Error: ") & ex.Message)
											3910:
										End Try
										3920:
									Catch ex As Exception
										3930:
										3940:
									End Try
									3950:
								Catch ex As Exception
									3960:
								End Try
								3970:
							End If
							3980: If _iPod.FileSystem.FailsafeMode = True Then
								3990: XPBar0.Value = 100
								4000:
							End If
						End If

						'Copy the next track from the iPod to the PC
						4770: Application.DoEvents()
						4780: Try
							4790: If XPBar1.Value < 100 Then
								' The bar shows finished tracks as a share of all tracks: 3 of 8
								' gives 37.5, which CInt rounds to 38. Tracks that fail the path
								' checks, or jump to label 4830 after a copy error, skip this
								' update, so the bar moves on only at the next good track.
								XPBar1.Value = CInt(iCount / _CopyTracks.Count * 100)
							End If
							4800:
						Catch ex As Exception
							4810:
						End Try
						4820: Application.DoEvents()
					End If
				End If

				'Music section WAV files
				4830: If ProgressPercentageWAV = True Then
					4840: Try
						4850:
						4860:
					Catch ex As Exception
						4870:
					End Try
					4880:
				End If

				4890: xBarLoop.Value = 100
				4900: If _gCancel = True Then
					4910: cmdCancel.Enabled = False
					4920: lstErrors.Items.Add(GetTime() & " Cancelled Music Copy")
					4930: DebugLog("Cancelled Music Copy")
					4940: GoTo 5060
				End If
				' delete iPod temp files from Temp folder
				Try
					' Kill raises an error when no file matches its wildcard pattern. Each pattern
					' therefore has its own Try, so a missing match for one pattern does not stop
					' the others from being deleted. This clean-up runs after each track, not once
					' at the end.
					Kill(Path.GetTempPath & "\DeleteCol??????.mhp")
				Catch ex As Exception
				End Try
				' Kept in a separate Try so this pattern is still tried when the one above found
				' nothing to delete.
				Try
					Kill(Path.GetTempPath & "\DeleteMh????????.itdb")
				Catch ex As Exception
				End Try
				Try
					Kill(Path.GetTempPath & "\DeleteTry?????.bin")
				Catch ex As Exception
				End Try
				4960:
			Next

			5030: lblCurrentFile.Text = "Completed All Files"
			5040: Application.DoEvents()
			5050: Thread.Sleep(250)

			5060: XPBar1.Value = 100
			5070: XPBar0.Value = 100
			5080: XPBar2.Value = 100
			' On cancel, the GoTo 5060 jump leaves the loop and skips the "Completed All Files"
			' text and the short pause. Both paths then force all three bars to 100, and only the
			' label text here tells them apart.
			If _gCancel = True Then
				5270: lblCopying.Text = "COPY CANCELLED"
			Else
				lblCopying.Text = "All Files Copied"
			End If
			5280: cmdCancel.Text = "Close"

			5290: If lstErrors.Items.Count > 0 Then
				' The form grows to show lstErrors only when at least one entry was added during
				' the run. A clean run keeps the list hidden.
				Me.Height = 400
				lstErrors.Visible = True
			End If
			5300:
			5310: cmdCancel.Enabled = True
			5320: lblCurrentFile.Text = "Copy completed at " & dtStartTime & " - " & GetTime()

			5330: Me.Refresh()
			5340: frmStart.Refresh()
			5360: cmdCancel.Text = "Close"
			' Report the success
			5370: DebugLog((" * Successful transferal of files"))
			5380: DebugLog((" * Exiting"))
			' Exit and clean up
			5390: cmdCancel.Enabled = True
			5400: tmrTimer1.Enabled = False
			5410: xBarLoop.Value = 100
			' The animated image is replaced with a static one to show the run has ended.
			' _bInCopyFunction is cleared only after that, as the last state change before the
			' closing debug banner.
			picAnimateBalls.Image = My.Resources.static_progress
			5420: _bInCopyFunction = False
			5430: If _DebugMode Then DebugLog(("...End of tmrStart_Tick"))
			If _DebugMode Then DebugLog(("--------------------------------------------------------------------"))
			If _DebugMode Then DebugLog(("..frmCopyToiTunes.tmrStart_Tick"))
			If _DebugMode Then DebugLog(("--------------------------------------------------------------------"))

			5440:
		Catch ex As Exception
			' Erl() gives the last numbered label passed before the exception, so a failure in
			' Directory.GetParent is logged as 1740. On this path the closing steps are skipped,
			' and _bInCopyFunction, tmrTimer1 and cmdCancel keep the values they had when the
			' exception was thrown.
			If _DebugMode Then DebugLog("frmCopyToiTunes.tmrStart_Tick - exception crash at <<" & Erl())
			5450: ReportCrash(ex)
			5460:
		End Try

	End Sub

End Class
