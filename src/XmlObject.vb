' Stores objects of type T as XML files, one file per object, in a folder named after T's type
' name inside a fixed subfolder of the user's roaming application-data directory. Each file is
' named by the object's GUID with the type name as extension. Save and Load wrap XmlSerializer:
' before saving, several known types run preparation calls, and after loading the same types run a
' parallel set of calls, so the two lists must stay in step. The Multiple and All variants loop
' over Save, Load and Delete, and LoadAll and DeleteAll find objects by turning file names back
' into GUIDs.
Imports System.Xml
Imports System.Xml.Serialization

Public MustInherit Class XmlObject(Of T)
    Protected _guid As Guid
    Protected _comment As String
    Private _baseDirectory As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TELMEDOR.biz", "ScanTX")
    Private _typeName As String = GetType(T).Name

    ''' <summary>
    ''' Hidden from property grids but still a public read/write property, so XmlSerializer writes
    ''' it and reads it back; the stored GUID is what Save uses to name the file.
    ''' </summary>
    <ComponentModel.Browsable(False)>
    Public Property GUID As Guid
        Get
            Return Me._guid
        End Get
        Set(value As Guid)
            Me._guid = value
        End Set
    End Property

    Public Property Comment As String
        Get
            Return Me._comment
        End Get
        Set(value As String)
            Me._comment = value
        End Set
    End Property

    ''' <summary>
    ''' XmlSerializer needs this parameterless constructor, so a loaded object first gets a fresh
    ''' GUID and comment here, and values present in the XML then overwrite them.
    ''' </summary>
    Sub New()
        Me._guid = Guid.NewGuid
        Me._comment = "Created " & Now.ToString("HH:mm:ss dd.MM.yyyy") & " " & Environment.UserName
    End Sub

#Region "Static Methods"
    ''' <summary>
    ''' Shared fields belong to each closed generic type, so XmlObject(Of clsScanner) and
    ''' XmlObject(Of clsBeacon) each have their own _sTypeName and so their own folder.
    ''' </summary>
    Private Shared _sBaseDirectory As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "TELMEDOR.biz", "ScanTX")
    Private Shared _sTypeName As String = GetType(T).Name

    ''' <summary>
    ''' Returns False for Nothing or for any exception raised while writing. For T = clsScanner the
    ''' target is ...\clsScanner\&lt;guid&gt;.clsScanner.
    ''' </summary>
    Public Shared Function Save(pObject As T) As Boolean
        If Not IsNothing(pObject) Then

            'Pre-Save calls
            Dim t As Type = pObject.GetType
            ' The runtime type is compared with Is, so only an exact type match takes a branch; a
            ' subclass of one of these types falls through with no pre-save calls.
            If t Is GetType(clsActivity) Then
                Dim tActivity As clsActivity = CTypeDynamic(pObject, GetType(clsActivity))
                tActivity.ConvertTransactions()
                tActivity.ConvertTriggers()
                tActivity.ConvertBarcodes()
                tActivity.ConvertBleponts()
                pObject = CTypeDynamic(tActivity, GetType(T))
            ElseIf t Is GetType(clsScanner) Then
                Dim tScanner As clsScanner = CTypeDynamic(pObject, GetType(clsScanner))
                tScanner.BeforeSerialization()
                pObject = CTypeDynamic(tScanner, GetType(T))
            ElseIf t Is GetType(clsTransaction) Then
                Dim tTransaction As clsTransaction = CTypeDynamic(pObject, GetType(clsTransaction))
                tTransaction.BeforeSerialization()
                pObject = CTypeDynamic(tTransaction, GetType(T))
            ElseIf t Is GetType(clsBatchInput) Then
                Dim tBatchInput As clsBatchInput = CTypeDynamic(pObject, GetType(clsBatchInput))
                tBatchInput.BeforeSerialization()
                pObject = CTypeDynamic(tBatchInput, GetType(T))
            ElseIf t Is GetType(clsTrigger) Then
                Dim tTrigger As clsTrigger = CTypeDynamic(pObject, GetType(clsTrigger))
                tTrigger.ConvertPowershellScripts()
                tTrigger.ConvertParameters()
                pObject = CTypeDynamic(tTrigger, GetType(T))
            ElseIf t Is GetType(clsWebScript) Then
                pObject = CTypeDynamic(CType(CTypeDynamic(pObject, GetType(clsWebScript)), clsWebScript), GetType(T))
            ElseIf t Is GetType(clsScript) Then
                pObject = CTypeDynamic(CType(CTypeDynamic(pObject, GetType(clsScript)), clsScript), GetType(T))
            ElseIf t Is GetType(clsBarcode) Then
                Dim tBarcode As clsBarcode = CTypeDynamic(pObject, GetType(clsBarcode))
                tBarcode.ConvertPowershellScripts()
                tBarcode.ConvertParameters()
                pObject = CTypeDynamic(tBarcode, GetType(T))
            ElseIf t Is GetType(clsBlePoint) Then
                Dim tBlePoint As clsBlePoint = CTypeDynamic(pObject, GetType(clsBlePoint))
                tBlePoint.ConvertPowershellScripts()
                tBlePoint.ConvertBeacons()
                pObject = CTypeDynamic(tBlePoint, GetType(T))
            ElseIf t Is GetType(clsBeacon) Then
                pObject = CTypeDynamic(CType(CTypeDynamic(pObject, GetType(clsBeacon)), clsBeacon), GetType(T))
            End If

            ' The object is cast only to read its GUID. This cast is outside the Try, so an object
            ' that does not derive from XmlObject(Of T) raises an exception here instead of
            ' returning False.
            Dim x As XmlObject(Of T) = CTypeDynamic(pObject, GetType(XmlObject(Of T)))

            Try
                Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
                Dim file As String = IO.Path.Combine(path, x.GUID.ToString & "." & XmlObject(Of T)._sTypeName)
                If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
                ' Any earlier save under the same GUID is removed first, so the new file replaces
                ' it.
                If IO.File.Exists(file) Then IO.File.Delete(file)

                Dim writer As IO.StreamWriter = New IO.StreamWriter(file)
                ' The serializer is built for T, not for the runtime type; a derived type that
                ' XmlSerializer does not know about fails here and ends up in the Catch as False.
                Dim serializer As New XmlSerializer(GetType(T))
                serializer.Serialize(writer, pObject)
                writer.Close()

                Return True

            Catch ex As Exception
                Return False

            End Try
        End If
        Return False
    End Function

    ''' <summary>
    ''' Each object is saved on its own, so one failed save does not stop the rest; the result is
    ''' True only when every save succeeded.
    ''' </summary>
    Public Shared Function SaveMultiple(pObjects As List(Of T)) As Boolean
        Dim allSaved As Boolean = True
        ' An empty list leaves allSaved at True.
        For i = 0 To pObjects.Count - 1
            If Not XmlObject(Of T).Save(pObjects.Item(i)) Then allSaved = False
        Next
        Return allSaved
    End Function

    ''' <summary>
    ''' Returns Nothing when the file is missing or cannot be deserialized, because the StreamReader
    ''' or Deserialize exception is caught below. The folder is created as a side effect even for a
    ''' failed load.
    ''' </summary>
    Public Shared Function Load(pGuid As Guid) As T
        Try
            Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
            Dim file As String = IO.Path.Combine(path, pGuid.ToString & "." & XmlObject(Of T)._sTypeName)
            If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
            Dim reader As IO.StreamReader = New IO.StreamReader(file)
            Dim deserializer As New XmlSerializer(GetType(T))
            Dim o As T = deserializer.Deserialize(reader)
            reader.Close()

            'Post-Load calls
            Dim t As Type = o.GetType
            ' These calls run on the deserialized object for the same types that Save prepares, so
            ' a new type added to one chain needs its counterpart in the other.
            If t Is GetType(clsActivity) Then
                Dim tActivity As clsActivity = CTypeDynamic(o, GetType(clsActivity))
                tActivity.AssociateTransactionGuids()
                tActivity.AssociateTriggerGuids()
                tActivity.AssociateBarcodeGuids()
                tActivity.AssociateBlePointGuids()
                o = CTypeDynamic(tActivity, GetType(T))
            ElseIf t Is GetType(clsScanner) Then
                Dim tScanner As clsScanner = CTypeDynamic(o, GetType(clsScanner))
                tScanner.AfterDeSerialization()
                o = CTypeDynamic(tScanner, GetType(T))
            ElseIf t Is GetType(clsTransaction) Then
                Dim tTransaction As clsTransaction = CTypeDynamic(o, GetType(clsTransaction))
                tTransaction.AfterDeSerialization()
                o = CTypeDynamic(tTransaction, GetType(T))
            ElseIf t Is GetType(clsBatchInput) Then
                Dim tBatchInput As clsBatchInput = CTypeDynamic(o, GetType(clsBatchInput))
                tBatchInput.AfterDeSerialization()
                o = CTypeDynamic(tBatchInput, GetType(T))
            ElseIf t Is GetType(clsTrigger) Then
                Dim tTrigger As clsTrigger = CTypeDynamic(o, GetType(clsTrigger))
                tTrigger.AssociatePowershellScriptGuids()
                tTrigger.AssociateParameterGuids()
                o = CTypeDynamic(tTrigger, GetType(T))
            ElseIf t Is GetType(clsWebScript) Then
                o = CTypeDynamic(CType(CTypeDynamic(o, GetType(clsWebScript)), clsWebScript), GetType(T))
            ElseIf t Is GetType(clsScript) Then
                o = CTypeDynamic(CType(CTypeDynamic(o, GetType(clsScript)), clsScript), GetType(T))
            ElseIf t Is GetType(clsBarcode) Then
                Dim tBarcode As clsBarcode = CTypeDynamic(o, GetType(clsBarcode))
                tBarcode.AssociatePowershellScriptGuids()
                tBarcode.AssociateParameterGuids()
                o = CTypeDynamic(tBarcode, GetType(T))
            ElseIf t Is GetType(clsBlePoint) Then
                Dim tBlePoint As clsBlePoint = CTypeDynamic(o, GetType(clsBlePoint))
                tBlePoint.AssociatePowershellScriptGuids()
                tBlePoint.AssociateBeaconsGuids()
                o = CTypeDynamic(tBlePoint, GetType(T))
            ElseIf t Is GetType(clsBeacon) Then
                o = CTypeDynamic(CType(CTypeDynamic(o, GetType(clsBeacon)), clsBeacon), GetType(T))
            End If

            Return o

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Unlike LoadAll, failed loads are kept as Nothing entries, so the result has one element per
    ''' input GUID, in the same order.
    ''' </summary>
    Public Shared Function LoadMultiple(pGuids As List(Of Guid)) As List(Of T)
        Dim lObjects As New List(Of T)
        For i = 0 To pGuids.Count - 1
            lObjects.Add(XmlObject(Of T).Load(pGuids(i)))
        Next
        Return lObjects
    End Function

    Public Shared Function LoadAll() As List(Of T)
        Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
        If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
        Dim lObjects As New List(Of T)
        ' Every file in the folder is treated as one of T's objects, whatever its extension.
        For Each file As String In IO.Directory.GetFiles(path)
            ' Replace removes every occurrence of the extension text. For example,
            ' "0a1b2c3d-0000-0000-0000-000000000001.clsBeacon" becomes the bare GUID string. A
            ' name that is not a GUID makes New Guid throw, and LoadAll does not catch that.
            Dim name As String = IO.Path.GetFileName(file).Replace("." & XmlObject(Of T)._sTypeName, "")
            Dim myObject As T = XmlObject(Of T).Load(New Guid(name))
            ' Files that fail to load are skipped silently.
            If Not IsNothing(myObject) Then lObjects.Add(myObject)
        Next
        Return lObjects
    End Function

    ''' <summary>
    ''' Returns the raw documents without deserializing, so none of the post-load calls run.
    ''' </summary>
    Public Shared Function LoadAllXmls() As List(Of XmlDocument)
        Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
        If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
        Dim lXmls As New List(Of XmlDocument)
        For Each file As String In IO.Directory.GetFiles(path)
            Dim name As String = IO.Path.GetFileName(file).Replace("." & XmlObject(Of T)._sTypeName, "")
            Dim myXmlDoc As XmlDocument = XmlObject(Of T).LoadXml(New Guid(name))
            If Not IsNothing(myXmlDoc) Then lXmls.Add(myXmlDoc)
        Next
        Return lXmls
    End Function

    ''' <summary>
    ''' Returns Nothing when reading or parsing fails.
    ''' </summary>
    Public Shared Function LoadXml(pGuid As Guid) As XmlDocument
        Try
            Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
            Dim file As String = IO.Path.Combine(path, pGuid.ToString & "." & XmlObject(Of T)._sTypeName)
            If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)

            Dim line As String
            Dim content As String = Nothing
            Dim srReader As IO.TextReader = New IO.StreamReader(file)
            ' Lines are joined without their line breaks before parsing.
            Do
                line = srReader.ReadLine
                If line Is Nothing Then Exit Do
                content &= line
            Loop
            srReader.Close()
            srReader = Nothing

            Dim o As New XmlDocument
            ' An empty file leaves content as Nothing, so an empty XmlDocument with no root is
            ' returned rather than Nothing.
            If Not IsNothing(content) Then o.LoadXml(content)
            Return o

        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns False only when no file exists for the GUID; an exception from File.Delete is not
    ''' caught and reaches the caller.
    ''' </summary>
    Public Shared Function Delete(pGuid As Guid) As Boolean
        Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
        If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
        Dim file As String = IO.Path.Combine(path, pGuid.ToString & "." & XmlObject(Of T)._sTypeName)
        If IO.File.Exists(file) Then
            IO.File.Delete(file)
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The object's stored GUID picks the file, so an object whose GUID changed after saving misses
    ''' its old file and gets False.
    ''' </summary>
    Public Shared Function Delete(pObject As T) As Boolean
        Return XmlObject(Of T).Delete(CType(CTypeDynamic(pObject, GetType(XmlObject(Of T))), XmlObject(Of T)).GUID)
    End Function

    ''' <summary>
    ''' Every delete is attempted even after one fails; an empty list returns True.
    ''' </summary>
    Public Shared Function DeleteMultiple(pObjects As List(Of T)) As Boolean
        Dim success As New List(Of Boolean)
        For i = 0 To pObjects.Count - 1
            Dim x As XmlObject(Of T) = CTypeDynamic(pObjects(i), GetType(XmlObject(Of T)))
            success.Add(XmlObject(Of T).Delete(x.GUID))
        Next
        Return Not success.Contains(False)
    End Function

    ''' <summary>
    ''' Each file is loaded to read its GUID. Files that fail to load are left on disk and do not
    ''' affect the result. A file whose stored GUID differs from its name produces a False from
    ''' Delete.
    ''' </summary>
    Public Shared Function DeleteAll() As Boolean
        Dim success As New List(Of Boolean)
        Dim path As String = IO.Path.Combine(XmlObject(Of T)._sBaseDirectory, XmlObject(Of T)._sTypeName)
        If Not IO.Directory.Exists(path) Then IO.Directory.CreateDirectory(path)
        For Each file As String In IO.Directory.GetFiles(path)
            Dim name As String = IO.Path.GetFileName(file).Replace("." & XmlObject(Of T)._sTypeName, "")
            Dim myObject As T = XmlObject(Of T).Load(New Guid(name))
            If Not IsNothing(myObject) Then success.Add(XmlObject(Of T).Delete(myObject))
        Next
        If success.Contains(False) Then
            Return False
        Else
            Return True
        End If
    End Function
#End Region
End Class
