' Collects informe records into an archivo_type, serializes it to an XML file and validates that
' file against an XSD in the application folder. Callers add reports with AgregarInforme, then
' call GeneraXML once. After a False result, totErrores holds the schema messages gathered by the
' validation handler.
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Imports System.Xml.Schema

Public Class clsArchivo
    Dim Archivo As archivo_type
    ''' <summary>
    ''' Cleared by each validation, it holds one message per line, each ending in CR LF.
    ''' </summary>
    Public totErrores As New Text.StringBuilder

    Public Sub New()
        Me.Archivo = New archivo_type()
    End Sub

    Public Sub AgregarInforme(ByVal informe As clsInforme)
        ' Arrays cannot grow, so existing reports are copied into a list, the new one is appended
        ' and the array is rebuilt. A Nothing array becomes a one-element array.
        Dim list As New List(Of informe_type)
        If Me.Archivo.informe IsNot Nothing Then
            For Each p As informe_type In Me.Archivo.informe
                list.Add(p)
            Next
        End If

        list.Add(informe.Informe)

        Me.Archivo.informe = list.ToArray()


    End Sub

    ''' <summary>
    ''' Any exception, including an existing file when overwriting is off, is caught and reported as
    ''' False, the same as a schema failure.
    ''' </summary>
    Public Function GeneraXML(ByVal RutaArchivo As String, ByVal filename As String, Optional ByVal SobreescribirArchivos As Boolean = True, Optional ByVal BorrarArchivoSiError As Boolean = False) As Boolean
        Try
            Dim RutaNewArchivo As String = IO.Path.Combine(RutaArchivo, filename)

            If IO.File.Exists(RutaNewArchivo) Then
                If SobreescribirArchivos Then
                    IO.File.Delete(RutaNewArchivo)
                Else
                    Throw New Exception("El Archivo " & RutaNewArchivo & " ya existe")

                End If

            End If

            Dim tw As New XmlTextWriter(RutaNewArchivo, System.Text.Encoding.UTF8)
            Dim serializer As New XmlSerializer(GetType(archivo_type))

            serializer.Serialize(tw, Archivo)
            tw.Close()

            Dim xmlDoc As XDocument = XDocument.Load(RutaNewArchivo)

            If ValidaXML(xmlDoc) Then
                Return True
            Else
                If BorrarArchivoSiError Then
                    IO.File.Delete(RutaNewArchivo)
                End If

                Return False
            End If

        Catch ex As Exception
            Return False
        End Try

    End Function

    Private Function ValidaXML(ByVal xml As XDocument, Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim Valido As Boolean = True
        Dim settings As New XmlReaderSettings()
        ' A fresh builder is made per call so that messages from an earlier run do not fail this
        ' document.
        totErrores = New Text.StringBuilder

        If String.IsNullOrEmpty(xsdNameSpace) Then
            xsdNameSpace = "http://www.uif.shcp.gob.mx/recepcion/tpp"
        End If

        Dim schemaPath As String = AppDomain.CurrentDomain.BaseDirectory
        Dim xsdPath As String = IO.Path.Combine(schemaPath, "XSD\tpp.xsd")


        settings.Schemas.Add(xsdNameSpace, xsdPath)
        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.AllowXmlAttributes
        AddHandler settings.ValidationEventHandler, New ValidationEventHandler(AddressOf settings_ValidationEventHandler)


        ' Reading the temporary copy to the end through the validating reader is what raises the
        ' validation events.
        Dim tempXmlFile As String = IO.Path.GetTempFileName()
        xml.Save(tempXmlFile)

        Using reader As XmlReader = XmlReader.Create(tempXmlFile, settings)
            While reader.Read()
                ' do nothing

            End While
        End Using
        IO.File.Delete(tempXmlFile)


        ' Validity depends only on whether the handler recorded a message.
        If totErrores.ToString <> "" Then
            Valido = False
        End If

        Return Valido

    End Function

    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As ValidationEventArgs)
        ' Messages containing this phrase are ignored and never make the document invalid.
        If e.Message.Contains("No se ha declarado el elemento") Then Exit Sub
        totErrores.Append(e.Message + vbCr & vbLf)
    End Sub
End Class
