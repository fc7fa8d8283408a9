Option Strict On
Option Explicit On

Imports System.Xml

Namespace Utility
    ''' <summary>
    ''' 対応履歴の関連ファイル：T_CONTACT_HEAD.FILE_PATH に保存するXML
    ''' （&lt;Attachment&gt;&lt;File&gt;パス&lt;/File&gt;…&lt;/Attachment&gt;）の読み書き
    ''' </summary>
    Public Class Attachment

        ''' <summary>
        ''' Name of the root element. Only ToXmlString writes it; GetFIleInfos reads the File
        ''' children of whatever root the text has and does not check this name.
        ''' </summary>
        Private Const RootName As String = "Attachment"
        Private Const FileName As String = "File"

        ''' <summary>関連ファイル1件</summary>
        Public Class FileInfo
            Private ReadOnly _filePath As String

            Public Sub New(ByVal file_path As String)
                _filePath = file_path
            End Sub

            Public ReadOnly Property FilePath() As String
                Get
                    Return _filePath
                End Get
            End Property
        End Class

        ''' <summary>
        ''' XMLの関連ファイルを順に返す（空や読めない値は0件）
        ''' </summary>
        Public Shared Function GetFIleInfos(ByVal xml As String) As FileInfo()
            Dim list As New List(Of FileInfo)
            ' Null or empty input gives an empty array without parsing, so a record with nothing
            ' stored reads as zero files.
            If String.IsNullOrEmpty(xml) Then Return list.ToArray()
            ' XElement.Parse reads the whole text before the loop, so malformed XML throws before
            ' any entry is added and the result is empty. Only XmlException is caught here.
            Try
                Dim root As XElement = XElement.Parse(xml)
                ' Only direct File children are read, in document order. Other or nested elements
                ' are skipped.
                For Each f As XElement In root.Elements(FileName)
                    ' Empty File elements are dropped, so
                    ' <Attachment><File>a</File><File/></Attachment> yields one entry.
                    If f.Value <> "" Then list.Add(New FileInfo(f.Value))
                Next
            Catch ex As XmlException
            End Try
            Return list.ToArray()
        End Function

        ''' <summary>
        ''' 関連ファイルのパスからXMLを作る（0件なら空文字）
        ''' </summary>
        Public Shared Function ToXmlString(ByVal paths As IEnumerable(Of String)) As String
            ' Both "" and Nothing entries are dropped, because VB compares Nothing as equal to "".
            Dim files As String() = paths.Where(Function(p) p <> "").ToArray()
            ' No paths gives "" rather than an empty root, and GetFIleInfos reads "" back as zero
            ' entries.
            If files.Length = 0 Then Return ""
            ' DisableFormatting writes the XML on one line without indentation. XElement escapes
            ' characters such as & and < inside each path.
            Return New XElement(RootName, files.Select(Function(p) New XElement(FileName, p))).ToString(SaveOptions.DisableFormatting)
        End Function

    End Class
End Namespace
