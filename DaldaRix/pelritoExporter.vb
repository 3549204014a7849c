' Converts the reduced points of a survey job file (.jxl, JobXML) to an MX input file (.INP, GENIO).
Public Class pelritoExporter

    Public Sub GoConvertToINP(ByVal sSource As String, ByVal sDest As String)
        Dim doc As New XmlDocument
        Dim sCode As String = ""
        Dim sLevel As String = ""
        Dim bString As Boolean = False

        doc.Load(sSource)
        Using writer As New StreamWriter(sDest, False)
            writer.WriteLine("MOSS")
            writer.WriteLine("GENIO " & Path.GetFileNameWithoutExtension(sSource))
            writer.WriteLine("001FORMAT(3F14.3)")
            writer.WriteLine("003,ORDR,4=1,1,2,3")

            ' Each run of consecutive points with the same code is one string.
            For Each point As XmlNode In doc.SelectNodes("/JOBFile/Reductions/Point")
                If Not bString OrElse point("Code").InnerText <> sCode Then
                    If bString Then writer.WriteLine(Number(Nothing, 0) & Number(Nothing, 0) & sLevel)
                    sCode = point("Code").InnerText
                    writer.WriteLine("080," & Left(sCode, 4).ToUpperInvariant())
                    bString = True
                End If
                sLevel = Number(point("Grid")("Elevation"), -999)
                writer.WriteLine(Number(point("Grid")("East"), -999) & Number(point("Grid")("North"), -999) & sLevel)
            Next

            If bString Then writer.WriteLine(Number(Nothing, 0) & Number(Nothing, 0) & sLevel)
            writer.WriteLine("999")
            writer.WriteLine("FINISH")
        End Using
    End Sub

    ' A number right-aligned in 14 characters with 3 decimals; dMissing where the element is empty or absent.
    Private Shared Function Number(ByVal node As XmlNode, ByVal dMissing As Double) As String
        Dim dValue As Double = dMissing

        If node IsNot Nothing AndAlso node.InnerText.Trim() <> "" Then
            dValue = Double.Parse(node.InnerText, CultureInfo.InvariantCulture)
        End If
        Return dValue.ToString("0.000", CultureInfo.InvariantCulture).PadLeft(14)
    End Function

End Class
