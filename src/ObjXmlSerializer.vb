' Saves objects to XML files and loads them back through XmlSerializer, returning False or Nothing
' instead of throwing; Read needs the same Type that Write used.
Imports System.Xml.Serialization
Imports System.Xml

Public Class ObjXmlSerializer
    ''' <summary>オブジェクトを xml 形式でファイル出力する</summary>
    Public Shared Function Write(ByVal Obj As Object, ByVal fileName As String, ByVal type As Type) As Boolean
        Try
            '指定されたファイルの作成
            Dim xs As New XmlSerializer(type)
            'シリアル化する
            Using fs As New System.IO.FileStream(fileName, System.IO.FileMode.Create)
                xs.Serialize(fs, Obj)
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    ''' <summary>xml ファイルを読み込み，オブジェクトを返す</summary>
    Public Shared Function Read(ByVal fileName As String, ByVal type As Type) As Object
        Try
            'XMLファイルを読み込む
            Dim doc As XmlDocument = New XmlDocument()
            ' With no resolver, Load does not fetch external DTDs or entities.
            doc.XmlResolver = Nothing
            doc.PreserveWhitespace = True
            doc.Load(fileName)
            'XmlNodeReaderの作成
            Dim xnr As XmlNodeReader = New XmlNodeReader(doc.DocumentElement)
            Dim xs As XmlSerializer = New XmlSerializer(type)
            ' A root element that does not match the type throws, and the catch turns that into
            ' Nothing.
            Return xs.Deserialize(xnr)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
End Class
