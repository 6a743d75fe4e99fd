' Sends stock log data and performs HTTP exchanges through HttpWebRequest. SendStockUsageDataToDMG
' loads the StockLog table into a DataSet, serializes it through a compressing writer into memory,
' wraps strOutput in a JSON string and posts that with HTTPPost. HTTPGet returns a response body
' without its first and last characters. HttpMethodPost posts form data through a given proxy and
' streams the reply into a file, reporting progress on the console. The methods share no state,
' and each creates and closes its own request and response.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Runtime.Serialization.Formatters.Binary
Imports C1.C1Zip

Module modRhinoService
	Public Sub SendStockUsageDataToDMG()
		Dim fs As IO.MemoryStream
		Dim myds As DataSet
		Dim DC As DataCls

		fs = New IO.MemoryStream
		myds = New DataSet
		' Every column of every StockLog row is read, and the table is then added to myds so that
		' it is serialized as part of the DataSet.
		DC = New DataCls("SELECT * FROM StockLog", modDbsUtils.DataDB, False, False, False)
		myds.Tables.Add(DC.DT)

		Dim b As BinaryFormatter = New BinaryFormatter()
		' The writer wraps the memory stream, so whatever the formatter writes reaches fs in
		' compressed form.
		Dim z As New C1.C1Zip.C1ZStreamWriter(fs)
		Dim f As BinaryFormatter = New BinaryFormatter()
		f.Serialize(z, myds)
		Dim files = fs.ToArray()
		Dim strOutput As String = "eJzcndty4kYagGdymNpJdvdmL3KrIrcjoz63KEzKB+xxDYYpjNeT3KRkLHvYcPByGHueYx9j32FfLSuhH1t0/zaCJFvb4CrAkmi1Prr//rpbEi9evnjx4tfkkb6mjz9/kTw1zz5PpvFg5zCaRm+8v8fjSW803OU7Qfr3xjuY9aezcbw7jGfTcdR/472fXfZ73Xfx587ol3i4e6lUJLpCkpDxONDh12nif8ulOX86i6dfJsu/g/c77XgwmvaGN7C71x8G/bPux3gQfZu8O+xdXx+Po8GXL1/+FRKC7dL8vk4TevVV8vSvb6o/3A/63ifIc4nsBCUvHnZHV0nSu6XZ9NonsvRD7S/fVO8nlcl8B17varfUjO8gJyUvSWE42S3Bm8p98v7jdHpbKZfv7u527tjOaHxTpkFAyh9OG1kmF9sOJldJKsmOxkNIfeIPet3xaDK6nvrd0aCSbOdnW5WSXHhemo+4Hw/i4dQbRoN4OSvZlpWTCSzZLU3Hs/hh+fkkPpiNx8lnG6Nu1I9h9TzhLOlkl7f9+L7z+TaGpbD846jXjb1Bb9jqdmfj5BATUIPofvHfbHg5mg2v4qvSw8ewvHaiy35MHvKzyEX+Q0/n43HtJP7nLPmWzFXYHk8OS940SWW3lKzqDR8ZTaPxTTxtJhtNbqNumgnj6MoFUk8/nkt/Mh0n5eb33cVRb9ibfPyDd3KQfHnTPxLUWS/5unI7SFKOO71B/HsfxuA2Gn7+H3wr56dLBeu37qJafqpUz9fgtWG+CrL1WFnLD7V1Ua2xFIzPZvufB6Daq6+TyPjv/7ysXiVR9GZcyV6iwSYhCz6TJbHqM4sd+Z9IqVZ9DGu1ahY2PMhQGn+zJY+RZDy6a42v4nFKt1Y9OayRajl5rqbfQY1IGtBkwfyfalahat8HgXfePKwfnTTrh9UyLK3Oa0KNVcvZm+q84NZoQLRPqE9Jh/AKVRWm/EBVgqBazjao5ope7ag3nky9g/mXkCb0uKaalpvatVaXKoqvfRZecZ9HIvDDLon8ICkryaqI0u51tTzftFrOjvRpBhRhQDIGNMegE0+mJOgN16FAqDsYGIKBZhiYgUGuR0EE7lDgCAWWUeBGhQikCYGkEBIEJ2dvTQYydIeBQBjwjIFYZkA0W4MBI+4wkAgDkTGQJgO1BgPhEAOFMJAZA7XMgDGxBgMqtTsQNAJBZRD0MgQRrANBOVQQQoSBzhiEOQYNPxre9ON1SoI7DEiAQAhBlQKzabDDovIOGvW9tlfx3tfbp3vN1uHJgRUcHMKBmSNZqKPpjkhTWYQHd4gHapGgkYQaPELLpQvxcKm6YDpJwCdJXii5IAfHQcA3IuJQEEXVkoBbEr5MpOMHzNaKIkQc6nihoknANIkwiKSFZLNq41IhwbyTgHgSiSChWx9JMA0l4KFE2UhIsLf1rS9mpQS0lGiEyWY1x6UGGJNUApZKQgsJIRvWHIc68hRzVgLSSoMlJpRwu/uyZdGVYtJKQVqpJa1WnaHU2281697F25NOPYFy1Dhvt963mhYS4VDFoZi50sUAqGmuds+mOBSHhgEpOhoK+kqZOTQebAzFpdqDCSwFgaXm6KjdxSnMxCGFpZjCUlBYKkwmVoQtyoQ7NGJGMYel4LDUGD2lwur4FWbiEBLMYSk4LFUFesNFoTilJ5jFUrBYmrfYUEqm9cYBxSEkmMVSsFgaFikoobff2Dt496yzOVRIGOawFByWBQWGTQoRkQ4RwSyWgcUyUmTYpBAS4lCHmGESy0BiGS0ybrJ1FQdTWLaY0WdFxggKIXHITBg6uw8Gy6z5faurwwPvcK/9zttvt5o/1Z8fJnCo0WGYxDKQWGZKrD2XswYWwh3qBDJMZBmILDNENiBWw7MGF+bQgCzDZJaBzDK1sh+4Ti1yqCvIMJtlYLPMOFeA/abSkvYYnMGCGS0Do2XhEhZmt0FB2zs9aTQcVnqOCSwDgeV5gb248ElAzLGkJwg41PvlmLByEFZOTAJmP2+uIA77OsfclIObcmocvvX9o4fv0omlHBNRDiLKl8ZS2VvTuR6i4Xmj095rtGwSLg2hckxA+eL8Um6g8Lj/ttWor0uEuhQa0HNNQT15Xj0ZeW+Odawm4VItwWSTg2xyaZDYsGi4VDIwy+RgmTxvmUw2rSZjZdRwCATmlRy8kue98ug4yb/Va53P4LpskBwzSA4GycPn24/F/PVcpH+qW+UgkA6REJhKclBJERRqPlYBcWkCQWBiKUAsxdJ8ftgM1wThEAZMMAUIpliawT+WZiO6CoNDPXCBiaYA0RR50aTq1BzFWsHBobFwgUmmAMkU/HmnWoFBucQBc0uxuJDJdMuNoiV1CQd6SRMIppDPC9WqKOFUmMDMUoBZirxZCmKd2bOqQDiEAfNKAV4p8l4piXXt7xZFS8wuBdilyNulomxNh9AOTXZIzC0FuKXMu6Xi1Jw83Z5aITGllKCUMq+USrI1OxvUoUFLiTmlBKeUeadU2hqx3Z7oIDGllKCUMq+UIaVrRgfm0GiMxJxSglPKvFOGLFiTg0vRAVNKCUopxRIGayprezqcElNJubg8Xi5jWLfD6VJxQK+QB5OUaonD2ibp0DiMxFRSgkrKpRM5GVuz4+3SWWgSc0kJLinDJQ7W1TarODg0Tqkwl5TgkipY5mCeCLGKg0MSpTCZVCCTKi+T+3vN5M87PW80TtITmLe04VCYVSqwSpW3ynd7F816ve0hl2Ftj04ozC4V2KUyTtE8Ou7YpyRmLPYOfLodEVRhnqnAM1XeM+UHSvEQ+jwNl4oHZpsKbFPlbfPiwhfWGc1PXQ7hUnHARFOBaKqlMzC1MuMEdtaUQ8OUCpNLtbj/Ul4u66FP7GsQm62m3eV06fjROy+BVKq8VO4nAKgQZvn/8Yw0PaOxsO/Q51AnXGF6qUAvVWgTMVuLQkSYQx0PjYmmAtHUgUFESW7GiGJlxCXn1JhzanBOTUwkIduo2nCHmlGNSacG6dTUJmKOWBQiohzqn2nMOzV4p2Y2EbPPXoiIS5UG004N2qm5DcQc8S4ExKXZYo25pwb31MImYg76FiIiXGprMBfV4KJaGkS01Bu2NQ4RwQxVg6HqvKHu/6h8bfdQigVWh4BgyqoXdwvVBpCQaNPZiwmaQ7PKGr11KCirDld2YorFVYeAhJixajDWMDCBiI1a3v/HieZy/nb0ZePO+LWv0l8UMX5pJP19kVc/n0b/GI2Tl94wfdmf9fpXr39ux5966SbpL6j8KXl8Ab+m8is8vv0vAAAA//8="
		' The JSON is built by plain concatenation with no escaping, so UMID and Mfg must not
		' contain double quotes or backslashes if the text is to stay valid JSON.
		Dim jsonData As String = "{""UMID"":""" & UMID & """,""CustomerName"":""" & Mfg & """,""StockData"":""" & strOutput & """}"

		Dim url As String = "http://localhost:62244/api/serializedStockData/"
		' HTTPPost raises an exception when the request fails, and in that case the disposal below
		' is not reached.
		HTTPPost(url, jsonData)

		If Not myds Is Nothing Then
			myds.Dispose()
		End If
		myds = Nothing

	End Sub
	''' <summary>
	''' Decodes the bytes as UTF-16 little-endian, two bytes per character.
	''' </summary>
	Private Function UnicodeBytesToString(ByVal bytes() As Byte) As String
		Return System.Text.Encoding.Unicode.GetString(bytes)
	End Function
	Public Sub HTTPPost(ByVal posturl As String, ByVal postdata As Object)
		Dim encoding As New UTF8Encoding
		' The body is encoded first so that ContentLength can be its byte count rather than its
		' character count; for example, "é" is one character but two UTF-8 bytes.
		Dim byteData() As Byte = encoding.GetBytes(postdata)
		Dim postReq As HttpWebRequest = CType(WebRequest.Create(posturl), HttpWebRequest)
		postReq.Method = "POST"
		postReq.ContentType = "application/x-www-form-urlencoded"
		postReq.ContentLength = byteData.Length
		' Ending the Using block closes the request stream, which completes the body before
		' GetResponse is called.
		Using postreqstream As Stream = postReq.GetRequestStream()
			postreqstream.Write(byteData, 0, byteData.Length)
		End Using


		' GetResponse sends the request and waits for the reply, and an error status raises
		' WebException to the caller. The body is never read; the response is only closed so that
		' the connection is released.
		Dim postresponse As WebResponse = postReq.GetResponse()
		postresponse.Close()
	End Sub


	Public Function HTTPGet(ByVal GetURL As String) As String
		Dim getReq As HttpWebRequest = CType(WebRequest.Create(GetURL), HttpWebRequest)
		getReq.Method = "GET"


		Dim getresponse As WebResponse = getReq.GetResponse()
		Dim reader As StreamReader = New StreamReader(getresponse.GetResponseStream())
		Dim result As String = reader.ReadToEnd()
		' Closing the reader also closes the response stream it wraps.
		reader.Close()
		getresponse.Close()
		' Drops the first and last character, so a body of "42" with its quotes (four characters)
		' returns 42. A body shorter than two characters makes Substring throw
		' ArgumentOutOfRangeException.
		Return result.Substring(1, result.Count - 2)
	End Function
	''' <summary>
	''' The reply is written to saveFile and replaces any existing file. A proxyServer of Nothing
	''' sends the request without a proxy.
	''' </summary>
	Public Sub HttpMethodPost(postUrl As String, postData As String, proxyServer As System.Net.IWebProxy, saveFile As String)
		Dim postReq As System.Net.HttpWebRequest = Nothing
		Dim resp As System.Net.HttpWebResponse = Nothing
		Dim reqStream As System.IO.Stream = Nothing
		Dim respStream As System.IO.BinaryReader = Nothing
		Dim fileStream As System.IO.FileStream = Nothing

		Try
			Dim postBytes() As Byte = Nothing

			postReq = System.Net.WebRequest.Create(postUrl)
			postReq.Method = "POST"
			postReq.ContentType = "application/x-www-form-urlencoded"
			postReq.Proxy = proxyServer

			Dim sb As New System.Text.StringBuilder(postData)
			postBytes = System.Text.Encoding.UTF8.GetBytes(sb.ToString())


			' ContentLength has to be set before GetRequestStream is called, because the request
			' headers are fixed once the stream is opened.
			postReq.ContentLength = postBytes.Length
			reqStream = postReq.GetRequestStream()
			reqStream.Write(postBytes, 0, postBytes.Length)
			reqStream.Close()
			reqStream = Nothing


			Console.WriteLine("Retrieving the response...")
			resp = DirectCast(postReq.GetResponse(), System.Net.HttpWebResponse)


			Console.WriteLine("Retrieving the response stream...")
			respStream = New System.IO.BinaryReader(resp.GetResponseStream(), System.Text.Encoding.UTF8)


			Console.WriteLine("Opening the file to save the response to...")
			' FileMode.Create truncates an existing file, and FileShare.None blocks other opens
			' until Finally closes the file.
			fileStream = System.IO.File.Open(saveFile, System.IO.FileMode.Create, System.IO.FileAccess.Write, System.IO.FileShare.None)

			Console.WriteLine("Saving response to: {0}", fileStream.Name)

			Console.WriteLine("Receiving response...")
			Console.WriteLine("Receiving the response stream until the end...")
			Dim receivedBytesCount As Integer = 0
			Dim receiveBytes As Byte() = Nothing
			While True
				' ReadBytes returns up to 4096 bytes, possibly fewer near the end, and an empty
				' array only once the stream is exhausted, which ends the loop.
				receiveBytes = respStream.ReadBytes(4096)
				If 0 = receiveBytes.Length Then
					Exit While
				End If
				fileStream.Write(receiveBytes, 0, receiveBytes.Length)
				receivedBytesCount += receiveBytes.Length
				' The percentage is taken against the declared length: 8192 of 16384 bytes gives
				' 8192*100/16384 = 50. When the server sends no length, ContentLength is -1 and
				' the figure comes out negative.
				Dim progress As Long = CLng(Math.Round(CLng(receivedBytesCount) * 100 / resp.ContentLength))
				' PadLeft(2) keeps the column aligned, so 5 prints as " 5".
				Console.WriteLine("{0}% progress...", progress.ToString().PadLeft(2))
			End While
			Console.WriteLine()
		Catch ex As System.Net.WebException
			Console.WriteLine("Exception occurred: {0}", ex.ToString())
			' An error status still carries a response, which is kept here so the Finally block
			' closes it. With no response, for example when the connection fails, this is Nothing.
			' The exception, like exceptions of other types, passes through after Finally runs.
			resp = DirectCast(ex.Response, System.Net.HttpWebResponse)
			Throw
		Finally
			' Finally runs both after success and after the rethrow, so the file and the response
			' are closed either way.
			Console.WriteLine("Closing any remaining resources...")
			If Not IsNothing(resp) Then
				resp.Close()
			End If
			If Not IsNothing(fileStream) Then
				fileStream.Close()
			End If
		End Try
	End Sub
End Module
