' Holds the tournament settings as public string and integer fields and saves or loads them as one
' XML file. XMLSerialize writes the current instance, the shared XmlDeserialize creates a new one
' from a file, and XMLclose empties a file. Each method catches its own errors and reports them in
' a message box instead of throwing.
Imports System.IO
Imports System.Xml.Serialization
Imports System.Xml
<Serializable()> _
Public Class TurnierDaten
    Inherits Object

#Region " Meine Variablen"

    ''' <summary>
    ''' XmlSerializer writes these public fields directly, so renaming one changes its element name,
    ''' and files saved under the old name then leave the field at its default.
    ''' </summary>
    Public MyUeberschrift1 As String
    Public MyUeberschrift2 As String
    Public MyUeberschrift3 As String
    Public MyUeberschrift4 As String
    Public MyVeranstalter As String
    Public MyWBL As String
    Public MySchieri As String
    Public MyRechenbuero As String
    Public MyDateiKuerzel As String
    Public MyStartgeld As String
	    Public MyAnzahlBahnen As Integer
	    Public MyAnzahlMannschaften As Integer
    Public MyLogoFileName As String
    Public MyLogoRFileName As String


#End Region

#Region " Constructor "
    Public Sub New()
		MyBase.New()
	End Sub

#End Region


#Region "Methods "

    Public Overloads Sub XMLSerialize(ByVal Dateiname As String)
        Try
            ' Neue XMLSerializer erstellen
            Dim myXMLSerializer As XmlSerializer = _
              New XmlSerializer(GetType(TurnierDaten))

            ' Neuen StreamWriter erstellen
            Dim myStreamWriter As StreamWriter = New StreamWriter(Dateiname)
            myXMLSerializer.Serialize(myStreamWriter, Me)
            myStreamWriter.Flush()
            myStreamWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Dateiname & " Fehler bei Xml schreiben!")

        End Try
    End Sub

    Public Shared Sub XMLclose(ByVal Dateiname As String)
        Try
            ' Creating the writer creates or truncates the file, so the file is left empty.
            Dim myStreamWriter As StreamWriter = New StreamWriter(Dateiname)


            myStreamWriter.Flush()
            myStreamWriter.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Dateiname & " Fehler bei Xml schließen!")
        End Try

    End Sub

    Public Shared Function XmlDeserialize(ByVal Dateiname As String) As TurnierDaten
        Try
            ' Neue XMLSerializer erstellen
            Dim myXMLSerializer As XmlSerializer = _
                       New XmlSerializer(GetType(TurnierDaten))

            ' Neuen StreamReader erstellen
            Using myStreamReader As StreamReader = New StreamReader(Dateiname)
                ' Prueft auf Fehler
                Return CType(myXMLSerializer.Deserialize(myStreamReader), TurnierDaten)
            End Using
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, Dateiname & " Fehler bei Xml lesen! ")
            ' Callers get Nothing on any read error, including a missing file, and must check for
            ' it before using the fields.
            Return Nothing

        End Try
    End Function
#End Region

End Class
