' Defines data classes that XmlSerializer reads from and writes to XML in a single namespace, plus
' the event argument classes and delegates used to deliver those objects when an asynchronous web
' service call completes. Each data class is a set of private fields behind plain get/set
' properties. XmlSerializer maps every property to an XML attribute, except the three list
' properties, which become repeated child elements. Each completed-event-args class keeps the raw
' results array passed to its Friend constructor, and its Result property checks for error or
' cancellation before casting element 0 to one data class. Each delegate pairs a sender with the
' matching event args type so handlers receive that typed Result.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' Outcome record with six attribute-mapped properties. When a reply omits an attribute, the string
''' fields stay Nothing and wasSuccessful stays False, so a missing flag cannot be told apart from a
''' reported failure.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class GenerationResult

    ''' <summary>
    ''' Boolean backing field that defaults to False; nothing sets it except the property setter or
    ''' the serializer.
    ''' </summary>
    Private wasSuccessfulField As Boolean

    Private messageField As String

    ''' <summary>
    ''' The alias and destination strings are stored exactly as read. Nothing here validates URL
    ''' format or checks that aliasID and aliasURL agree with each other.
    ''' </summary>
    Private aliasIDField As String

    Private aliasURLField As String

    Private destURLField As String

    Private destTitleField As String

    ''' <summary>
    ''' XmlAttribute places this value as wasSuccessful="true" or "false" on the element itself
    ''' rather than as a child element. Renaming the property renames the attribute on the wire, so
    ''' it must keep matching what the service sends.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property wasSuccessful() As Boolean
        Get
            Return Me.wasSuccessfulField
        End Get
        Set
            Me.wasSuccessfulField = value
        End Set
    End Property

    ''' <summary>
    ''' XML names are case-sensitive, so the capitalised Message must match the attribute casing in
    ''' the reply or the value is silently skipped and stays Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property aliasID() As String
        Get
            Return Me.aliasIDField
        End Get
        Set
            Me.aliasIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property aliasURL() As String
        Get
            Return Me.aliasURLField
        End Get
        Set
            Me.aliasURLField = value
        End Set
    End Property

    ''' <summary>
    ''' Destination values pass through untouched; an empty attribute gives an empty string, while
    ''' an absent one gives Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property destURL() As String
        Get
            Return Me.destURLField
        End Get
        Set
            Me.destURLField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property destTitle() As String
        Get
            Return Me.destTitleField
        End Get
        Set
            Me.destTitleField = value
        End Set
    End Property
End Class

''' <summary>
''' One time-stamped row: a Date attribute plus three string attributes named m1, m2 and m3. The
''' three strings are kept as text, so any numeric use needs parsing by the caller.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatDateTimeItem

    ''' <summary>
    ''' A Date value type defaults to Date.MinValue when the dt attribute is missing. The serializer
    ''' reads and writes it in xsd:dateTime text form, and malformed text makes the whole
    ''' deserialization fail.
    ''' </summary>
    Private dtField As Date

    Private m1Field As String

    Private m2Field As String

    Private m3Field As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property dt() As Date
        Get
            Return Me.dtField
        End Get
        Set
            Me.dtField = value
        End Set
    End Property

    ''' <summary>
    ''' m1, m2 and m3 have identical handling; an absent attribute leaves Nothing, not an empty
    ''' string.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property m1() As String
        Get
            Return Me.m1Field
        End Get
        Set
            Me.m1Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property m2() As String
        Get
            Return Me.m2Field
        End Get
        Set
            Me.m2Field = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property m3() As String
        Get
            Return Me.m3Field
        End Get
        Set
            Me.m3Field = value
        End Set
    End Property
End Class

''' <summary>
''' List result: the status flag and Message are attributes, and the items are repeated
''' StatsGeneralList child elements directly under the result element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatsGeneralListResult

    ''' <summary>
    ''' Elements are typed Object, so the property type does not state which class each entry is.
    ''' Callers must check each element's runtime type before casting. The field starts as Nothing
    ''' until it is set.
    ''' </summary>
    Private statsGeneralListField() As Object

    Private wasSuccessfulField As Boolean

    Private messageField As String

    ''' <summary>
    ''' XmlElement with a name writes each array entry as its own sibling element called
    ''' StatsGeneralList, with no wrapping array element around the group.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StatsGeneralList")>  _
    Public Property StatsGeneralList() As Object()
        Get
            Return Me.statsGeneralListField
        End Get
        Set
            Me.statsGeneralListField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property wasSuccessful() As Boolean
        Get
            Return Me.wasSuccessfulField
        End Get
        Set
            Me.wasSuccessfulField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' Pair of string attributes, Item and m1, with no conversion or validation of either value.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatGeneralItem

    Private itemField As String

    Private m1Field As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Item() As String
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property m1() As String
        Get
            Return Me.m1Field
        End Get
        Set
            Me.m1Field = value
        End Set
    End Property
End Class

''' <summary>
''' Same shape as StatsGeneralListResult; only the repeated element name, StatsGeneralRegionalList,
''' differs, so the two cannot be read interchangeably.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatsGeneralRegionalListResult

    ''' <summary>
    ''' Object-typed like the other list fields, so each element needs a runtime type check before
    ''' use.
    ''' </summary>
    Private statsGeneralRegionalListField() As Object

    Private wasSuccessfulField As Boolean

    Private messageField As String

    ''' <summary>
    ''' The element name given here must match the reply exactly, or the list deserializes without
    ''' those entries.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("StatsGeneralRegionalList")>  _
    Public Property StatsGeneralRegionalList() As Object()
        Get
            Return Me.statsGeneralRegionalListField
        End Get
        Set
            Me.statsGeneralRegionalListField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property wasSuccessful() As Boolean
        Get
            Return Me.wasSuccessfulField
        End Get
        Set
            Me.wasSuccessfulField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' Adds SubItem as a second key beside Item, so one Item value can repeat across entries with
''' different SubItem values.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatGeneralRegionalItem

    Private itemField As String

    Private subItemField As String

    Private m1Field As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Item() As String
        Get
            Return Me.itemField
        End Get
        Set
            Me.itemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property SubItem() As String
        Get
            Return Me.subItemField
        End Get
        Set
            Me.subItemField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property m1() As String
        Get
            Return Me.m1Field
        End Get
        Set
            Me.m1Field = value
        End Set
    End Property
End Class

''' <summary>
''' Reports two separate Boolean outcomes instead of one, so commentAddSuccessful can be True while
''' commentTwitSuccessful is False. Message is shared text for both outcomes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class PushCommentResult

    ''' <summary>
    ''' Both flags default to False when their attributes are absent.
    ''' </summary>
    Private commentAddSuccessfulField As Boolean

    Private commentTwitSuccessfulField As Boolean

    Private messageField As String

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property commentAddSuccessful() As Boolean
        Get
            Return Me.commentAddSuccessfulField
        End Get
        Set
            Me.commentAddSuccessfulField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property commentTwitSuccessful() As Boolean
        Get
            Return Me.commentTwitSuccessfulField
        End Get
        Set
            Me.commentTwitSuccessfulField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' List result whose StatsDateTimeList child elements repeat directly under the result element,
''' using the same attribute-plus-elements layout as the other list results.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class StatsDateTimeListResult

    ''' <summary>
    ''' Object-typed array, Nothing until set; check each element's runtime type before treating it
    ''' as a specific item class.
    ''' </summary>
    Private statsDateTimeListField() As Object

    Private wasSuccessfulField As Boolean

    Private messageField As String

    <System.Xml.Serialization.XmlElementAttribute("StatsDateTimeList")>  _
    Public Property StatsDateTimeList() As Object()
        Get
            Return Me.statsDateTimeListField
        End Get
        Set
            Me.statsDateTimeListField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property wasSuccessful() As Boolean
        Get
            Return Me.wasSuccessfulField
        End Get
        Set
            Me.wasSuccessfulField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property
End Class

''' <summary>
''' Wide per-item record in which every property is an XML attribute. The types are mixed: Success
''' is a String rather than a Boolean, and DateActivated and DateModified are strings while
''' DateCreated is a Date, so callers must compare and parse each one accordingly.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.1"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://br.st/")>  _
Public Class AliasInfo

    ''' <summary>
    ''' Kept as text with no Boolean conversion, so the caller decides which text counts as success.
    ''' </summary>
    Private successField As String

    Private messageField As String

    Private uRLField As String

    Private thumbURLField As String

    Private aggregateURLField As String

    Private titleField As String

    Private contentTypeField As String

    Private metaDataField As String

    ''' <summary>
    ''' The Integer counters, including TotalClicks, AggregateTotalClicks, OriginalSize, ViewCount
    ''' and CommentCount, default to 0 when absent, so a missing count reads the same as a real
    ''' zero.
    ''' </summary>
    Private totalClicksField As Integer

    Private aggregateTotalClicksField As Integer

    Private aliasURLField As String

    ''' <summary>
    ''' These dates are stored as strings, so whatever date text the reply contains passes through
    ''' unparsed and in its own format.
    ''' </summary>
    Private dateActivatedField As String

    Private dateModifiedField As String

    Private aliasTypeField As String

    Private fileTypeField As String

    Private origFileNameField As String

    Private extensionField As String

    ''' <summary>
    ''' Int32 range applies: an attribute value above 2147483647 cannot be read into this field, and
    ''' deserialization fails instead of truncating.
    ''' </summary>
    Private originalSizeField As Integer

    ''' <summary>
    ''' Unlike the string date fields, this one is parsed by the serializer; missing gives
    ''' Date.MinValue, and malformed text fails the read.
    ''' </summary>
    Private dateCreatedField As Date

    Private keywordsField As String

    Private captionField As String

    ''' <summary>
    ''' Held as a String rather than System.Guid, so no format check happens here.
    ''' </summary>
    Private gUIDField As String

    Private viewCountField As Integer

    Private commentCountField As Integer

    ''' <summary>
    ''' Same attribute name as the Boolean wasSuccessful elsewhere is not used here; code handling
    ''' several result types cannot share one success check.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Success() As String
        Get
            Return Me.successField
        End Get
        Set
            Me.successField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Message() As String
        Get
            Return Me.messageField
        End Get
        Set
            Me.messageField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property URL() As String
        Get
            Return Me.uRLField
        End Get
        Set
            Me.uRLField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ThumbURL() As String
        Get
            Return Me.thumbURLField
        End Get
        Set
            Me.thumbURLField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AggregateURL() As String
        Get
            Return Me.aggregateURLField
        End Get
        Set
            Me.aggregateURLField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Title() As String
        Get
            Return Me.titleField
        End Get
        Set
            Me.titleField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ContentType() As String
        Get
            Return Me.contentTypeField
        End Get
        Set
            Me.contentTypeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property MetaData() As String
        Get
            Return Me.metaDataField
        End Get
        Set
            Me.metaDataField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property TotalClicks() As Integer
        Get
            Return Me.totalClicksField
        End Get
        Set
            Me.totalClicksField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AggregateTotalClicks() As Integer
        Get
            Return Me.aggregateTotalClicksField
        End Get
        Set
            Me.aggregateTotalClicksField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property aliasURL() As String
        Get
            Return Me.aliasURLField
        End Get
        Set
            Me.aliasURLField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DateActivated() As String
        Get
            Return Me.dateActivatedField
        End Get
        Set
            Me.dateActivatedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DateModified() As String
        Get
            Return Me.dateModifiedField
        End Get
        Set
            Me.dateModifiedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property AliasType() As String
        Get
            Return Me.aliasTypeField
        End Get
        Set
            Me.aliasTypeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property FileType() As String
        Get
            Return Me.fileTypeField
        End Get
        Set
            Me.fileTypeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property OrigFileName() As String
        Get
            Return Me.origFileNameField
        End Get
        Set
            Me.origFileNameField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Extension() As String
        Get
            Return Me.extensionField
        End Get
        Set
            Me.extensionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property OriginalSize() As Integer
        Get
            Return Me.originalSizeField
        End Get
        Set
            Me.originalSizeField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property DateCreated() As Date
        Get
            Return Me.dateCreatedField
        End Get
        Set
            Me.dateCreatedField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Keywords() As String
        Get
            Return Me.keywordsField
        End Get
        Set
            Me.keywordsField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property Caption() As String
        Get
            Return Me.captionField
        End Get
        Set
            Me.captionField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property GUID() As String
        Get
            Return Me.gUIDField
        End Get
        Set
            Me.gUIDField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property ViewCount() As Integer
        Get
            Return Me.viewCountField
        End Get
        Set
            Me.viewCountField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute()>  _
    Public Property CommentCount() As Integer
        Get
            Return Me.commentCountField
        End Get
        Set
            Me.commentCountField = value
        End Set
    End Property
End Class

''' <summary>
''' Completion payload for one asynchronous call. The base class supplies Error, Cancelled and
''' UserState, and this class adds a typed Result read from the stored results array.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class URLGenerateAliasCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Raw output array from the call; only element 0 is ever read.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code inside this assembly constructs these args. The base constructor stores
    ''' error, cancellation and user state before the array is kept.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when the call
    ''' failed, or an InvalidOperationException when it was cancelled, so handlers should test
    ''' e.Error and e.Cancelled before reading Result.
    ''' </summary>
    Public ReadOnly Property Result() As GenerationResult
        Get
            Me.RaiseExceptionIfNecessary
            ' CType passes Nothing through as Nothing, and an element of any other type raises
            ' InvalidCastException.
            Return CType(Me.results(0),GenerationResult)
        End Get
    End Property
End Class

''' <summary>
''' Same pattern as the URLGenerateAlias args and the same GenerationResult type, but a distinct
''' class so each completion event keeps its own handler signature.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class URLGenerateMyAliasCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Throws instead of returning when the call errored or was cancelled; only a clean completion
    ''' reaches the cast.
    ''' </summary>
    Public ReadOnly Property Result() As GenerationResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),GenerationResult)
        End Get
    End Property
End Class

''' <summary>
''' Completion payload whose Result is an AliasInfo.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class URLGetAliasDetailsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Reading Result on a failed call raises the wrapped exception, so catch or pre-check before
    ''' touching the AliasInfo fields.
    ''' </summary>
    Public ReadOnly Property Result() As AliasInfo
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),AliasInfo)
        End Get
    End Property
End Class

''' <summary>
''' This class and the next two share StatsDateTimeListResult as their Result type, so the same
''' handling code can process any of their lists.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsDateTimeListBasicCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' The returned object still carries its own wasSuccessful and Message, which report
    ''' service-level status separately from transport errors raised here.
    ''' </summary>
    Public ReadOnly Property Result() As StatsDateTimeListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsDateTimeListResult)
        End Get
    End Property
End Class

''' <summary>
''' Separate class over the same StatsDateTimeListResult type, tied to its own event.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsDateTimeListCountryRegionCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsDateTimeListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsDateTimeListResult)
        End Get
    End Property
End Class

''' <summary>
''' Third args class yielding StatsDateTimeListResult.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsDateTimeListDomainPathCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsDateTimeListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsDateTimeListResult)
        End Get
    End Property
End Class

''' <summary>
''' This class and StatsDomainSummaryCompletedEventArgs both yield StatsGeneralListResult.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsCountrySummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsGeneralListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsGeneralListResult)
        End Get
    End Property
End Class

''' <summary>
''' Result type matches StatsCountrySummaryCompletedEventArgs; only the event it belongs to differs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsDomainSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsGeneralListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsGeneralListResult)
        End Get
    End Property
End Class

''' <summary>
''' This class and StatsDomainPathSummaryCompletedEventArgs both yield
''' StatsGeneralRegionalListResult, whose items carry Item and SubItem.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsCountryRegionSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsGeneralRegionalListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsGeneralRegionalListResult)
        End Get
    End Property
End Class

''' <summary>
''' Same regional result type as the country-region summary args.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class StatsDomainPathSummaryCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As StatsGeneralRegionalListResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),StatsGeneralRegionalListResult)
        End Get
    End Property
End Class

''' <summary>
''' Completion payload carrying a PushCommentResult with its two independent outcome flags.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class Comment_AddCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Check both flags on the returned object; a successful call here does not mean both of its
    ''' steps succeeded.
    ''' </summary>
    Public ReadOnly Property Result() As PushCommentResult
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),PushCommentResult)
        End Get
    End Property
End Class

''' <summary>
''' Handler signature: sender is the object raising the event, and e carries Error, Cancelled,
''' UserState and the typed Result. Result is safe to read only after Error and Cancelled are
''' checked.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub Comment_AddCompletedEventHandler(ByVal sender As Object, ByVal e As Comment_AddCompletedEventArgs)

''' <summary>
''' Handlers receive the regional summary result through e.Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsCountryRegionSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As StatsCountryRegionSummaryCompletedEventArgs)

''' <summary>
''' Handlers receive a StatsGeneralListResult through e.Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsCountrySummaryCompletedEventHandler(ByVal sender As Object, ByVal e As StatsCountrySummaryCompletedEventArgs)

''' <summary>
''' Handlers receive a StatsDateTimeListResult through e.Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsDateTimeListBasicCompletedEventHandler(ByVal sender As Object, ByVal e As StatsDateTimeListBasicCompletedEventArgs)

''' <summary>
''' Same result type as the basic date-time list handler, with a separate args class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsDateTimeListCountryRegionCompletedEventHandler(ByVal sender As Object, ByVal e As StatsDateTimeListCountryRegionCompletedEventArgs)

''' <summary>
''' Third date-time list handler signature.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsDateTimeListDomainPathCompletedEventHandler(ByVal sender As Object, ByVal e As StatsDateTimeListDomainPathCompletedEventArgs)

''' <summary>
''' Handlers receive a StatsGeneralRegionalListResult.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsDomainPathSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As StatsDomainPathSummaryCompletedEventArgs)

''' <summary>
''' Handlers receive a StatsGeneralListResult.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub StatsDomainSummaryCompletedEventHandler(ByVal sender As Object, ByVal e As StatsDomainSummaryCompletedEventArgs)

''' <summary>
''' Handlers receive a GenerationResult through e.Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub URLGenerateAliasCompletedEventHandler(ByVal sender As Object, ByVal e As URLGenerateAliasCompletedEventArgs)

''' <summary>
''' Also delivers a GenerationResult, through its own args type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub URLGenerateMyAliasCompletedEventHandler(ByVal sender As Object, ByVal e As URLGenerateMyAliasCompletedEventArgs)

''' <summary>
''' Handlers receive an AliasInfo through e.Result.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.1")>  _
Public Delegate Sub URLGetAliasDetailsCompletedEventHandler(ByVal sender As Object, ByVal e As URLGetAliasDetailsCompletedEventArgs)
