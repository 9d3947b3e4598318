' Wraps two public Google Maps web services. One builds a WPF image from the Static Maps API with
' a red marker at a place. The other geocodes an address through the Geocoding API's XML output.
' ShowMapUsingLatLng only joins coordinates and defers to ShowMapUsingLocation. GetLatLng hands
' its results back through ByRef arguments and reports failure through its return string.
Imports System.Linq
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Xml.Linq

Namespace UTIL
Public Class Google

        Public Shared Function ShowMapUsingLatLng(lat As String, lng As String) As System.Windows.Media.Imaging.BitmapImage
            Try
                ' For lat "40.41" and lng "-3.70" the location passed on is "40.41,-3.70".
                Return ShowMapUsingLocation(lat & "," & lng)
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        Public Shared Function ShowMapUsingLocation(location As String) As System.Windows.Media.Imaging.BitmapImage
            Try

                Dim src As System.Windows.Media.Imaging.BitmapImage = New System.Windows.Media.Imaging.BitmapImage()
                Dim imageURL As String = "http://maps.googleapis.com/maps/api/staticmap?size=570x270&markers=size:mid%7Ccolor:red%7Clabel:C%7C" & location & "&zoom=17&maptype=ROADMAP&sensor=false"
                ' BitmapImage accepts its source only between BeginInit and EndInit; EndInit
                ' starts loading from the URI.
                src.BeginInit()
                src.UriSource = New Uri(imageURL)
                src.EndInit()
                Return src
            Catch ex As Exception
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' On success it returns an empty string, after overwriting location with the service's
        ''' formatted address and setting latitude and longitude from the first location element. It
        ''' returns "msg_err_internet" when the request fails with a WebException, and
        ''' "msg_err_resultados" for any status other than OK.
        ''' </summary>
        Public Shared Function GetLatLng(ByRef location As String, ByRef latitude As String, ByRef longitude As String) As String

            Try

                Dim urlGoogle As String = "http://maps.googleapis.com/maps/api/geocode/xml?address=" & Uri.EscapeDataString(location) & "&sensor=false"
                Dim xmlFile As XDocument

                Try
                    Dim settings As New XmlReaderSettings()
                    ' A response carrying a DTD raises an error instead of being processed.
                    settings.DtdProcessing = DtdProcessing.Prohibit
                    Using reader As XmlReader = XmlReader.Create(urlGoogle, settings)
                        xmlFile = XDocument.Load(reader)
                    End Using
                Catch exweb As WebException
                    Return "msg_err_internet"
                End Try

                ' Single requires exactly one status element; none or several throw.
                Dim status As String = xmlFile.Descendants(XName.[Get]("status", "")).Single().Value
                If status = "OK" Then

                    location = xmlFile.Descendants(XName.[Get]("formatted_address", "")).ElementAtOrDefault(0).Value
                    latitude = xmlFile.Descendants(XName.[Get]("location", "")).ElementAtOrDefault(0).Element("lat").Value
                    longitude = xmlFile.Descendants(XName.[Get]("location", "")).ElementAtOrDefault(0).Element("lng").Value

                Else
                    ' ZERO_RESULTS, or a refusal such as OVER_QUERY_LIMIT: no location was found.
                    Return "msg_err_resultados"
                End If
                Return String.Empty
            Catch ex As Exception
                Throw ex
            End Try
        End Function



    End Class
End Namespace
