' Defines the data types for XML web-service messages and, for each named asynchronous operation,
' the completion event arguments that deliver its reply. The data classes are plain holders: each
' private field backs one public read/write property, and XmlSerializer maps those properties to
' and from XML elements in the single namespace that every XmlTypeAttribute here names. Each
' completion class derives from AsyncCompletedEventArgs and keeps the object array given to its
' Friend constructor. Its Result property first rethrows any recorded error or cancellation, then
' casts element 0 to that operation's data type. Several operations share one data class, so
' changing a data class changes the reply seen by every operation that returns it.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Serializable lets runtime serialization copy the private fields. DebuggerStepThrough makes the
''' debugger step over these accessors. DesignerCategory("code") opens the type in the code editor
''' instead of a designer. XmlType places the type in the service's XML namespace, and that
''' namespace must match the incoming XML or the elements will not bind. ReaderVersion is the reply
''' type for both CheckReaderVersion and CheckKnotenVersion.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class ReaderVersion
    
    ''' <summary>
    ''' XmlSerializer ignores private fields and reads and writes only the public properties.
    ''' Renaming a field is therefore invisible in the XML, but renaming a property changes its
    ''' element name and breaks the exchange.
    ''' </summary>
    Private strMeldungField As String
    
    Private strVersionField As String
    
    Private strPfadField As String
    
    ''' <summary>
    ''' Despite its prefix this is a 64-bit Long, so it serializes as an XML long and holds only
    ''' whole numbers. Assigning a Double such as 2.5 rounds to even and gives 2. Under Option
    ''' Strict On, the same assignment is a compile error.
    ''' </summary>
    Private dblFileSizeField As Long
    
    ''' <summary>
    ''' String properties default to Nothing. XmlSerializer omits the element for a Nothing string,
    ''' and it leaves the property Nothing when the element is absent, so readers should test for
    ''' Nothing as well as for an empty string.
    ''' </summary>
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property strVersion() As String
        Get
            Return Me.strVersionField
        End Get
        Set
            Me.strVersionField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Plain text with no format enforced here. Any checking of the value is left to the code that
    ''' reads it.
    ''' </summary>
    Public Property strPfad() As String
        Get
            Return Me.strPfadField
        End Get
        Set
            Me.strPfadField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Each property here maps to one XML element in this namespace. A type change, for example
    ''' from Long to Integer, changes the schema type the other side expects.
    ''' </summary>
    Public Property dblFileSize() As Long
        Get
            Return Me.dblFileSizeField
        End Get
        Set
            Me.dblFileSizeField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type shared by AppGetAngebot and AppBuyAngebot. It pairs a flag and a message with a
''' DataSet payload.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class AppAngebot
    
    Private strMeldungField As String
    
    ''' <summary>
    ''' A Boolean starts as False. A missing element in the incoming XML also leaves it False, which
    ''' looks the same as an explicit false reply.
    ''' </summary>
    Private bolInOrdnungField As Boolean
    
    ''' <summary>
    ''' DataSet implements IXmlSerializable, so XmlSerializer writes it through the DataSet's own
    ''' schema-and-data format instead of property by property. The field holds a reference, so
    ''' every holder of this object shares one DataSet instance.
    ''' </summary>
    Private dsAngebotField As System.Data.DataSet
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    ''' <summary>
    ''' The setter stores the reference it is given, so later edits to the caller's DataSet show up
    ''' here.
    ''' </summary>
    Public Property dsAngebot() As System.Data.DataSet
        Get
            Return Me.dsAngebotField
        End Get
        Set
            Me.dsAngebotField = value
        End Set
    End Property
End Class

''' <summary>
''' Smallest flag-and-message reply. It is shared by the AppProblemMeldung and AppABSDruckMeldung
''' completion arguments.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebBegin
    
    Private bolInOrdnungField As Boolean
    
    Private strMeldungField As String
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of UpdateGetFileIndex. Its tabular payload arrives as the dsIndex DataSet alongside
''' the usual flag and message.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebFileIndexDetail
    
    Private strMeldungField As String
    
    Private bolInOrdnungField As Boolean
    
    ''' <summary>
    ''' Nothing when the reply carried no DataSet. Readers should check this before touching Tables.
    ''' </summary>
    Private dsIndexField As System.Data.DataSet
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    Public Property dsIndex() As System.Data.DataSet
        Get
            Return Me.dsIndexField
        End Get
        Set
            Me.dsIndexField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of UpdateGetFile, and the only class here that carries raw bytes. Its other six
''' fields match UpdateWebFileDaten one for one.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebFileDetail
    
    ''' <summary>
    ''' Nothing when no element was sent. The setter and getter pass the array by reference, so
    ''' changing the returned array changes this object's contents.
    ''' </summary>
    Private bytFileField() As Byte
    
    ''' <summary>
    ''' Stored separately from bytFile. Nothing in this class ties it to bytFile.Length, so any
    ''' mismatch must be caught by the code that reads the reply.
    ''' </summary>
    Private dblFileSizeField As Long
    
    Private strMeldungField As String
    
    Private bolInOrdnungField As Boolean
    
    ''' <summary>
    ''' Typed as String, so the value round-trips exactly as sent, including leading zeros or
    ''' letters.
    ''' </summary>
    Private strIDIndexField As String
    
    Private strNameField As String
    
    ''' <summary>
    ''' A plain string. This class neither computes it nor checks it against bytFile.
    ''' </summary>
    Private strMD5Field As String
    
    ''' <summary>
    ''' Marks the array as xsd:base64Binary. Each 3 bytes become 4 text characters, and a final
    ''' partial group is padded with '='. A 10-byte array therefore travels as 16 characters, so the
    ''' message is about a third larger than the data.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
    Public Property bytFile() As Byte()
        Get
            Return Me.bytFileField
        End Get
        Set
            Me.bytFileField = value
        End Set
    End Property
    
    Public Property dblFileSize() As Long
        Get
            Return Me.dblFileSizeField
        End Get
        Set
            Me.dblFileSizeField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    Public Property strIDIndex() As String
        Get
            Return Me.strIDIndexField
        End Get
        Set
            Me.strIDIndexField = value
        End Set
    End Property
    
    Public Property strName() As String
        Get
            Return Me.strNameField
        End Get
        Set
            Me.strNameField = value
        End Set
    End Property
    
    Public Property strMD5() As String
        Get
            Return Me.strMD5Field
        End Get
        Set
            Me.strMD5Field = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of UpdateGetFileDaten: the same six fields as UpdateWebFileDetail, without bytFile.
''' Nothing links the two classes, so a change to a shared field must be made in both by hand.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebFileDaten
    
    ''' <summary>
    ''' As in UpdateWebFileDetail, a 64-bit value that is 0 when unset or missing.
    ''' </summary>
    Private dblFileSizeField As Long
    
    Private strMeldungField As String
    
    Private bolInOrdnungField As Boolean
    
    Private strIDIndexField As String
    
    Private strNameField As String
    
    Private strMD5Field As String
    
    Public Property dblFileSize() As Long
        Get
            Return Me.dblFileSizeField
        End Get
        Set
            Me.dblFileSizeField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    Public Property strIDIndex() As String
        Get
            Return Me.strIDIndexField
        End Get
        Set
            Me.strIDIndexField = value
        End Set
    End Property
    
    Public Property strName() As String
        Get
            Return Me.strNameField
        End Get
        Set
            Me.strNameField = value
        End Set
    End Property
    
    Public Property strMD5() As String
        Get
            Return Me.strMD5Field
        End Get
        Set
            Me.strMD5Field = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type shared by UpdateProduktgruppenDaten, UpdateServerDaten and UpdateWBDaten. It has no
''' Boolean flag, so callers can judge the outcome only from strMeldung and whether dsServerDaten is
''' Nothing.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebDetail
    
    ''' <summary>
    ''' A shared DataSet reference, serialized through the DataSet's own XML format like the other
    ''' DataSet properties here.
    ''' </summary>
    Private dsServerDatenField As System.Data.DataSet
    
    Private strMeldungField As String
    
    Public Property dsServerDaten() As System.Data.DataSet
        Get
            Return Me.dsServerDatenField
        End Get
        Set
            Me.dsServerDatenField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of UpdateStart. It is the only class that adds strIntern to the flag and message.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class UpdateWebServStart
    
    Private bolInOrdnungField As Boolean
    
    Private strMeldungField As String
    
    ''' <summary>
    ''' Text with no declared format. It defaults to Nothing like the other strings.
    ''' </summary>
    Private strInternField As String
    
    Public Property bolInOrdnung() As Boolean
        Get
            Return Me.bolInOrdnungField
        End Get
        Set
            Me.bolInOrdnungField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
    
    Public Property strIntern() As String
        Get
            Return Me.strInternField
        End Get
        Set
            Me.strInternField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of CheckAppLizenz: a validity flag, one date and a message.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class CheckAppLizenzDetail
    
    ''' <summary>
    ''' Date is a value type, so an unset field holds Date.MinValue rather than Nothing. An unset
    ''' date cannot be told apart from a reply that really sent that value. XmlSerializer writes
    ''' this field as xsd:dateTime.
    ''' </summary>
    Private datStichdatumField As Date
    
    ''' <summary>
    ''' False both when the reply says so and when the element is missing.
    ''' </summary>
    Private bolGueltigField As Boolean
    
    Private strMeldungField As String
    
    Public Property datStichdatum() As Date
        Get
            Return Me.datStichdatumField
        End Get
        Set
            Me.datStichdatumField = value
        End Set
    End Property
    
    Public Property bolGueltig() As Boolean
        Get
            Return Me.bolGueltigField
        End Get
        Set
            Me.bolGueltigField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of AktivateAppLicense. Compared with LizenzWebDetail, its number and key properties
''' carry an App prefix, it adds intApplicationnummer, and it lacks strLizenzkeyZusatz,
''' strIDLizenztyp and intIDProduktgruppe. Because the element names differ, the two classes cannot
''' read each other's XML.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class AppLizenzWebDetail
    
    ''' <summary>
    ''' A 64-bit Long despite the int prefix. Copying it into an Integer with CInt throws
    ''' OverflowException once it exceeds 2,147,483,647.
    ''' </summary>
    Private intAppLizenznummerField As Long
    
    Private strKundeField As String
    
    Private strOrtField As String
    
    ''' <summary>
    ''' The three key strings are carried as opaque text. No length or format is validated here.
    ''' </summary>
    Private strAppLizenzkeyField As String
    
    Private strAppRegistrierkeyField As String
    
    Private strAppFreischaltkeyField As String
    
    ''' <summary>
    ''' 0 when unset or missing, the same as an explicit 0 from the other side.
    ''' </summary>
    Private intApplicationnummerField As Long
    
    ''' <summary>
    ''' A numeric code whose values are not defined in this code. 0 is also what an absent element
    ''' yields.
    ''' </summary>
    Private intLizenzartField As Long
    
    Private strMeldungField As String
    
    Public Property intAppLizenznummer() As Long
        Get
            Return Me.intAppLizenznummerField
        End Get
        Set
            Me.intAppLizenznummerField = value
        End Set
    End Property
    
    Public Property strKunde() As String
        Get
            Return Me.strKundeField
        End Get
        Set
            Me.strKundeField = value
        End Set
    End Property
    
    Public Property strOrt() As String
        Get
            Return Me.strOrtField
        End Get
        Set
            Me.strOrtField = value
        End Set
    End Property
    
    Public Property strAppLizenzkey() As String
        Get
            Return Me.strAppLizenzkeyField
        End Get
        Set
            Me.strAppLizenzkeyField = value
        End Set
    End Property
    
    Public Property strAppRegistrierkey() As String
        Get
            Return Me.strAppRegistrierkeyField
        End Get
        Set
            Me.strAppRegistrierkeyField = value
        End Set
    End Property
    
    Public Property strAppFreischaltkey() As String
        Get
            Return Me.strAppFreischaltkeyField
        End Get
        Set
            Me.strAppFreischaltkeyField = value
        End Set
    End Property
    
    Public Property intApplicationnummer() As Long
        Get
            Return Me.intApplicationnummerField
        End Get
        Set
            Me.intApplicationnummerField = value
        End Set
    End Property
    
    Public Property intLizenzart() As Long
        Get
            Return Me.intLizenzartField
        End Get
        Set
            Me.intLizenzartField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type of CheckLizenz. It is CheckAppLizenzDetail plus datLetztesStichdatum.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class CheckLizenzDetail
    
    Private datStichdatumField As Date
    
    ''' <summary>
    ''' Also defaults to Date.MinValue. When only one of the two dates is sent, the other silently
    ''' reads as that minimum.
    ''' </summary>
    Private datLetztesStichdatumField As Date
    
    Private bolGueltigField As Boolean
    
    Private strMeldungField As String
    
    Public Property datStichdatum() As Date
        Get
            Return Me.datStichdatumField
        End Get
        Set
            Me.datStichdatumField = value
        End Set
    End Property
    
    Public Property datLetztesStichdatum() As Date
        Get
            Return Me.datLetztesStichdatumField
        End Get
        Set
            Me.datLetztesStichdatumField = value
        End Set
    End Property
    
    Public Property bolGueltig() As Boolean
        Get
            Return Me.bolGueltigField
        End Get
        Set
            Me.bolGueltigField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Reply type shared by ShowLicense, AktivateLicense, ReAktivateLicense and CheckLicenseZusatz. A
''' change here alters what all four completion arguments return.
''' </summary>
<System.SerializableAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://msdn.microsoft.com/vbasic/")>  _
Public Class LizenzWebDetail
    
    ''' <summary>
    ''' 64-bit Long despite the int prefix. It is 0 when unset.
    ''' </summary>
    Private intLizenznummerField As Long
    
    Private strKundeField As String
    
    Private strOrtField As String
    
    Private strLizenzkeyField As String
    
    Private strRegistrierkeyField As String
    
    Private strFreischaltkeyField As String
    
    ''' <summary>
    ''' An extra key string not present in AppLizenzWebDetail. It is Nothing when the reply omits
    ''' it.
    ''' </summary>
    Private strLizenzkeyZusatzField As String
    
    ''' <summary>
    ''' Kept as text, while intIDProduktgruppe is a numeric Long. Swapping their types would change
    ''' the XML schema types on both sides.
    ''' </summary>
    Private strIDLizenztypField As String
    
    Private intLizenzartField As Long
    
    ''' <summary>
    ''' 0 when unset or missing.
    ''' </summary>
    Private intIDProduktgruppeField As Long
    
    Private strMeldungField As String
    
    Public Property intLizenznummer() As Long
        Get
            Return Me.intLizenznummerField
        End Get
        Set
            Me.intLizenznummerField = value
        End Set
    End Property
    
    Public Property strKunde() As String
        Get
            Return Me.strKundeField
        End Get
        Set
            Me.strKundeField = value
        End Set
    End Property
    
    Public Property strOrt() As String
        Get
            Return Me.strOrtField
        End Get
        Set
            Me.strOrtField = value
        End Set
    End Property
    
    Public Property strLizenzkey() As String
        Get
            Return Me.strLizenzkeyField
        End Get
        Set
            Me.strLizenzkeyField = value
        End Set
    End Property
    
    Public Property strRegistrierkey() As String
        Get
            Return Me.strRegistrierkeyField
        End Get
        Set
            Me.strRegistrierkeyField = value
        End Set
    End Property
    
    Public Property strFreischaltkey() As String
        Get
            Return Me.strFreischaltkeyField
        End Get
        Set
            Me.strFreischaltkeyField = value
        End Set
    End Property
    
    Public Property strLizenzkeyZusatz() As String
        Get
            Return Me.strLizenzkeyZusatzField
        End Get
        Set
            Me.strLizenzkeyZusatzField = value
        End Set
    End Property
    
    Public Property strIDLizenztyp() As String
        Get
            Return Me.strIDLizenztypField
        End Get
        Set
            Me.strIDLizenztypField = value
        End Set
    End Property
    
    Public Property intLizenzart() As Long
        Get
            Return Me.intLizenzartField
        End Get
        Set
            Me.intLizenzartField = value
        End Set
    End Property
    
    Public Property intIDProduktgruppe() As Long
        Get
            Return Me.intIDProduktgruppeField
        End Get
        Set
            Me.intIDProduktgruppeField = value
        End Set
    End Property
    
    Public Property strMeldung() As String
        Get
            Return Me.strMeldungField
        End Get
        Set
            Me.strMeldungField = value
        End Set
    End Property
End Class

''' <summary>
''' Completion arguments whose reply is a Double. The base class supplies Error, Cancelled and
''' UserState, and Result reads the reply value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckSoftwareCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Holds the array exactly as passed, not a copy. Only element 0 is ever read.
    ''' </summary>
    Private results() As Object
    
    ''' <summary>
    ''' Friend, so only code in this assembly can construct these arguments. The exception and
    ''' cancelled values go to the base class, where Result checks them before reading the array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' If element 0 holds a boxed 1.5, this returns 1.5. If element 0 is Nothing, CType yields 0.0
    ''' instead of failing, so a zero reply cannot be told apart from a missing one.
    ''' </summary>
    Public ReadOnly Property Result() As Double
        Get
            ' Throws TargetInvocationException wrapping Error when Error is set. Otherwise it
            ' throws InvalidOperationException when Cancelled is True. A failed or cancelled call
            ' therefore never returns a value.
            Me.RaiseExceptionIfNecessary
            ' On success, an empty results array still throws IndexOutOfRangeException here, and a
            ' Nothing array throws NullReferenceException.
            Return CType(Me.results(0),Double)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckReaderVersionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    ''' <summary>
    ''' Same storage as in every completion class here: the caller's array reference, with only
    ''' index 0 read.
    ''' </summary>
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' A cast to a class leaves Nothing as Nothing, so handlers must null-check the ReaderVersion.
    ''' An element of any other type throws InvalidCastException.
    ''' </summary>
    Public ReadOnly Property Result() As ReaderVersion
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),ReaderVersion)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckKnotenVersionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same cast as CheckReaderVersionCompletedEventArgs, because both operations reply with
    ''' ReaderVersion.
    ''' </summary>
    Public ReadOnly Property Result() As ReaderVersion
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),ReaderVersion)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ShowLicenseCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns the LizenzWebDetail in element 0 only after the error and cancellation check has
    ''' passed.
    ''' </summary>
    Public ReadOnly Property Result() As LizenzWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),LizenzWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AktivateLicenseCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same LizenzWebDetail type as ShowLicense, so one handler body can serve both if it reads
    ''' only shared fields.
    ''' </summary>
    Public ReadOnly Property Result() As LizenzWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),LizenzWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class ReAktivateLicenseCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Again a LizenzWebDetail. Nothing in the type records which of the four operations produced
    ''' it, so a handler must rely on which event fired.
    ''' </summary>
    Public ReadOnly Property Result() As LizenzWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),LizenzWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckLicenseZusatzCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' The fourth operation replying with LizenzWebDetail, cast the same way as the other three.
    ''' </summary>
    Public ReadOnly Property Result() As LizenzWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),LizenzWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckLizenzCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' The CheckLizenzDetail reference may be Nothing. Both of its dates then fall back to
    ''' Date.MinValue only if a new instance is created.
    ''' </summary>
    Public ReadOnly Property Result() As CheckLizenzDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),CheckLizenzDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AktivateAppLicenseCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns AppLizenzWebDetail. An element of another type, such as a LizenzWebDetail, throws
    ''' InvalidCastException.
    ''' </summary>
    Public ReadOnly Property Result() As AppLizenzWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),AppLizenzWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class DeAktivateAppLicenseCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' A Boolean reply. A Nothing element converts to False, the same value as an explicit negative
    ''' reply.
    ''' </summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class CheckAppLizenzCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns CheckAppLizenzDetail after the shared error and cancellation check.
    ''' </summary>
    Public ReadOnly Property Result() As CheckAppLizenzDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),CheckAppLizenzDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateStartCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns UpdateWebServStart. It is read only when neither Error nor Cancelled is set.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebServStart
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebServStart)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateEndeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' A Boolean reply like DeAktivateAppLicense. A missing value and a false reply both read
    ''' False.
    ''' </summary>
    Public ReadOnly Property Result() As Boolean
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),Boolean)
        End Get
    End Property
End Class

''' <summary>
''' One of three completion classes that return UpdateWebDetail. They differ only in name, so their
''' handlers must tell apart which operation finished.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateProduktgruppenDatenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns the shared UpdateWebDetail reference, whose dsServerDaten may be Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateServerDatenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same UpdateWebDetail cast as UpdateProduktgruppenDaten.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateWBDatenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Third UpdateWebDetail cast. Because the type carries no success flag, handlers check
    ''' strMeldung and the DataSet.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateGetFileDatenCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns UpdateWebFileDaten, the byte-free twin of UpdateWebFileDetail, so its size and
    ''' checksum strings can be read without a byte array.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebFileDaten
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebFileDaten)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateGetFileCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns UpdateWebFileDetail. Its bytFile array is passed by reference, not copied, so every
    ''' handler sees the same bytes.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebFileDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebFileDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class UpdateGetFileIndexCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns UpdateWebFileIndexDetail, whose dsIndex may be Nothing even when no error was
    ''' raised.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebFileIndexDetail
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebFileIndexDetail)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AppProblemMeldungCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns UpdateWebBegin: a flag and a message only.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebBegin
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebBegin)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AppABSDruckMeldungCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same UpdateWebBegin cast as AppProblemMeldung. The two replies have identical shape.
    ''' </summary>
    Public ReadOnly Property Result() As UpdateWebBegin
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),UpdateWebBegin)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AppGetAngebotCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Returns AppAngebot, with the DataSet payload in dsAngebot.
    ''' </summary>
    Public ReadOnly Property Result() As AppAngebot
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),AppAngebot)
        End Get
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "2.0.50727.3038"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class AppBuyAngebotCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs
    
    Private results() As Object
    
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub
    
    ''' <summary>
    ''' Same AppAngebot cast as AppGetAngebot, so the two share one reply shape and the same Nothing
    ''' checks.
    ''' </summary>
    Public ReadOnly Property Result() As AppAngebot
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),AppAngebot)
        End Get
    End Property
End Class
