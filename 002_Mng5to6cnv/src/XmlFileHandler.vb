Imports System.Xml.Linq

''' <summary>
''' Writes a plan folder's dir_info.xml in the layout the property-folder manager (003) reads and
''' writes: root Dir_data with 33 elements in a fixed order.
''' </summary>
Public Class XmlFileHandler

    ''' <summary>
    ''' Writes the 33 values, in this order, as the elements of dir_info.xml at xmlfilepath,
    ''' replacing any existing file. A value of Nothing is written as an empty element.
    ''' </summary>
    Public Sub WriteXml(ByVal BukkenName As String, ByVal BukkenZipcode01 As String, ByVal BukkenZipcode02 As String, _
                        ByVal BukkenTodoufuken As String, ByVal BukkenAddress01 As String, ByVal BukkenAddress02 As String, _
                        ByVal CsName As String, ByVal CsZipcode01 As String, ByVal CsZipcode02 As String, _
                        ByVal CsTodoufuken As String, ByVal CsAddress01 As String, ByVal CsAddress02 As String, _
                        ByVal CsTel01 As String, ByVal CsTel02 As String, ByVal CsTel03 As String, _
                        ByVal CsFax01 As String, ByVal CsFax02 As String, ByVal CsFax03 As String, _
                        ByVal CsKeitai01 As String, ByVal CsKeitai02 As String, ByVal CsKeitai03 As String, _
                        ByVal txtMail As String, ByVal Bikou As String, _
                        ByVal chkBox01 As String, ByVal chkBox02 As String, ByVal chkBox03 As String, _
                        ByVal chkBox04 As String, ByVal chkBox05 As String, ByVal chkBox06 As String, _
                        ByVal chkBox07 As String, ByVal chkBox08 As String, ByVal chkBox09 As String, _
                        ByVal chkBox10 As String, ByVal xmlfilepath As String)
        Dim names As String() = {"BukkenName", "BukkenZipcode01", "BukkenZipcode02", "BukkenTodoufuken", _
                                 "BukkenAddress01", "BukkenAddress02", "CsName", "CsZipcode01", "CsZipcode02", _
                                 "CsTodoufuken", "CsAddress01", "CsAddress02", "CsTel01", "CsTel02", "CsTel03", _
                                 "CsFax01", "CsFax02", "CsFax03", "CsKeitai01", "CsKeitai02", "CsKeitai03", _
                                 "txtMail", "Bikou", "chkBox01", "chkBox02", "chkBox03", "chkBox04", "chkBox05", _
                                 "chkBox06", "chkBox07", "chkBox08", "chkBox09", "chkBox10"}
        Dim values As String() = {BukkenName, BukkenZipcode01, BukkenZipcode02, BukkenTodoufuken, _
                                  BukkenAddress01, BukkenAddress02, CsName, CsZipcode01, CsZipcode02, _
                                  CsTodoufuken, CsAddress01, CsAddress02, CsTel01, CsTel02, CsTel03, _
                                  CsFax01, CsFax02, CsFax03, CsKeitai01, CsKeitai02, CsKeitai03, _
                                  txtMail, Bikou, chkBox01, chkBox02, chkBox03, chkBox04, chkBox05, _
                                  chkBox06, chkBox07, chkBox08, chkBox09, chkBox10}
        Dim root As New XElement("Dir_data")
        For i As Integer = 0 To names.Length - 1
            root.Add(New XElement(names(i), If(values(i), "")))
        Next
        ' Same declaration and Save as 003 uses, so the encoding (UTF-8) and indentation match.
        Dim datadir As New XDocument(New XDeclaration("1.0", "utf-8", "true"), root)
        datadir.Save(xmlfilepath)
    End Sub

End Class
