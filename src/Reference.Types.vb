' Defines the data shapes exchanged with an XML web service and the event arguments its
' asynchronous calls report back through. The XmlSerializer maps each public read/write property
' to an element of the same name in the service's XML namespace, so property names, their casing,
' their types and the namespace attribute together form the wire contract. A MarketBook holds
' Runner objects, each Runner holds StartingPrices, ExchangePrices, Order and Match objects, and
' PriceSize pairs sit at the leaves. Each CompletedEventArgs class carries the outcome of one
' call, and its Result property hands back the first stored result cast to that call's type, but
' only after rethrowing any recorded error or cancellation.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

''' <summary>
''' XmlType places Runner in the service's namespace. The serializer matches elements by that
''' namespace and by exact, case-sensitive property names, so renaming a property or changing the
''' namespace silently stops that value from being read or written. DebuggerStepThrough makes the
''' debugger step over these accessors.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class Runner
    Inherits Object

    ''' <summary>
    ''' Value types such as this one and SelectionId cannot be Nothing. If the element is missing
    ''' from a response, the field keeps 0, so a zero cannot be told apart from an absent value.
    ''' </summary>
    Private sortPriorityField As Integer

    Private selectionIdField As Long

    Private runnerNameField As String

    ''' <summary>
    ''' Nullable, unlike the plain Double handicap on clsVisitedEvents. A missing or nil element
    ''' reads as Nothing, so check HasValue before reading Value, which throws
    ''' InvalidOperationException when empty.
    ''' </summary>
    Private handicapField As System.Nullable(Of Double)

    Private statusField As RunnerStatus

    Private adjustmentFactorField As System.Nullable(Of Double)

    Private lastPriceTradedField As System.Nullable(Of Double)

    ''' <summary>
    ''' Starts at 0 to agree with the DefaultValue on TotalMatched. The serializer leaves the
    ''' element out when the value equals 0, and on reading an absent element this starting 0 stays
    ''' in place, so 0 makes the round trip as no element at all. Changing one side without the
    ''' other makes a missing value read differently from what was written.
    ''' </summary>
    Private totalMatchedField As Double = 0

    ''' <summary>
    ''' Nothing when no element or a nil element arrives. Nothing in this class checks it against
    ''' Status; the two are set independently.
    ''' </summary>
    Private removalDateField As System.Nullable(Of Date)

    Private startingPricesField As StartingPrices

    Private exchangePricesField As ExchangePrices

    ''' <summary>
    ''' Arrays are written as a wrapper element with one child per item, named after the item type.
    ''' A Nothing array writes no element and an empty array writes an empty wrapper. On reading, an
    ''' absent wrapper gives Nothing and an empty one gives a zero-length array, so loops over
    ''' Orders or Matches must guard for both.
    ''' </summary>
    Private ordersField() As Order

    Private matchesField() As Match

    ''' <summary>
    ''' The lower-case first letter is part of the contract. The element name comes from the
    ''' property name exactly, so this is read and written as sortPriority, not SortPriority.
    ''' </summary>
    Public Property sortPriority() As Integer
        Get
            Return Me.sortPriorityField
        End Get
        Set
            Me.sortPriorityField = value
        End Set
    End Property

    Public Property SelectionId() As Long
        Get
            Return Me.selectionIdField
        End Get
        Set
            Me.selectionIdField = value
        End Set
    End Property

    Public Property RunnerName() As String
        Get
            Return Me.runnerNameField
        End Get
        Set
            Me.runnerNameField = value
        End Set
    End Property

    ''' <summary>
    ''' IsNullable:=true makes a Nothing value serialize as an element marked xsi:nil rather than
    ''' being left out. Both forms read back as Nothing.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public Property Handicap() As System.Nullable(Of Double)
        Get
            Return Me.handicapField
        End Get
        Set
            Me.handicapField = value
        End Set
    End Property

    Public Property Status() As RunnerStatus
        Get
            Return Me.statusField
        End Get
        Set
            Me.statusField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public Property AdjustmentFactor() As System.Nullable(Of Double)
        Get
            Return Me.adjustmentFactorField
        End Get
        Set
            Me.adjustmentFactorField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public Property LastPriceTraded() As System.Nullable(Of Double)
        Get
            Return Me.lastPriceTradedField
        End Get
        Set
            Me.lastPriceTradedField = value
        End Set
    End Property

    ''' <summary>
    ''' For example, with TotalMatched = 0 the XML carries no TotalMatched element, while 12.5 is
    ''' written out as 12.5.
    ''' </summary>
    <System.ComponentModel.DefaultValueAttribute(CType(0,Double))>  _
    Public Property TotalMatched() As Double
        Get
            Return Me.totalMatchedField
        End Get
        Set
            Me.totalMatchedField = value
        End Set
    End Property

    ''' <summary>
    ''' Carried as xs:dateTime text. Text that does not parse as a date makes the whole read fail,
    ''' not just this property.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
    Public Property RemovalDate() As System.Nullable(Of Date)
        Get
            Return Me.removalDateField
        End Get
        Set
            Me.removalDateField = value
        End Set
    End Property

    ''' <summary>
    ''' A reference with no starting value, so it is Nothing when the element is absent. Code
    ''' reaching into StartingPrices.NearPrice must test for Nothing first, and the same holds for
    ''' ExchangePrices.
    ''' </summary>
    Public Property StartingPrices() As StartingPrices
        Get
            Return Me.startingPricesField
        End Get
        Set
            Me.startingPricesField = value
        End Set
    End Property

    Public Property ExchangePrices() As ExchangePrices
        Get
            Return Me.exchangePricesField
        End Get
        Set
            Me.exchangePricesField = value
        End Set
    End Property

    ''' <summary>
    ''' One Order per entry. Nothing ties these orders to Matches by BetId; any such pairing is left
    ''' to the caller.
    ''' </summary>
    Public Property Orders() As Order()
        Get
            Return Me.ordersField
        End Get
        Set
            Me.ordersField = value
        End Set
    End Property

    Public Property Matches() As Match()
        Get
            Return Me.matchesField
        End Get
        Set
            Me.matchesField = value
        End Set
    End Property
End Class

''' <summary>
''' Mixes three plain Doubles with two PriceSize arrays. A missing Double reads as 0, while a
''' missing array reads as Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class StartingPrices
    Inherits Object

    Private nearPriceField As Double

    Private farPriceField As Double

    ''' <summary>
    ''' Entries are PriceSize pairs in the order they arrive. No sorting or duplicate check happens
    ''' here.
    ''' </summary>
    Private backStakeTakenField() As PriceSize

    Private layLiabilityTakenField() As PriceSize

    ''' <summary>
    ''' A plain Double, unlike Runner's nullable price fields, so an absent value and a real 0 look
    ''' the same.
    ''' </summary>
    Private actualSPField As Double

    Public Property NearPrice() As Double
        Get
            Return Me.nearPriceField
        End Get
        Set
            Me.nearPriceField = value
        End Set
    End Property

    Public Property FarPrice() As Double
        Get
            Return Me.farPriceField
        End Get
        Set
            Me.farPriceField = value
        End Set
    End Property

    Public Property BackStakeTaken() As PriceSize()
        Get
            Return Me.backStakeTakenField
        End Get
        Set
            Me.backStakeTakenField = value
        End Set
    End Property

    Public Property LayLiabilityTaken() As PriceSize()
        Get
            Return Me.layLiabilityTakenField
        End Get
        Set
            Me.layLiabilityTakenField = value
        End Set
    End Property

    Public Property ActualSP() As Double
        Get
            Return Me.actualSPField
        End Get
        Set
            Me.actualSPField = value
        End Set
    End Property
End Class

''' <summary>
''' A leaf pair of two Doubles, reused by every price list in StartingPrices and ExchangePrices.
''' Neither value is range-checked, so zero or negative sizes pass through as received.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class PriceSize
    Inherits Object

    Private priceField As Double

    Private sizeField As Double

    Public Property Price() As Double
        Get
            Return Me.priceField
        End Get
        Set
            Me.priceField = value
        End Set
    End Property

    Public Property Size() As Double
        Get
            Return Me.sizeField
        End Get
        Set
            Me.sizeField = value
        End Set
    End Property
End Class

''' <summary>
''' A flat record handed back through GetTheMarketCatelogeCompletedEventArgs. Every field is a
''' scalar: list-like data such as selectionNames, sArrBookMakers and lineMarketIds arrives as
''' single strings, and this class does no splitting or parsing of them.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class clsVisitedEvents
    Inherits Object

    ''' <summary>
    ''' Integer, so the element text must be a whole number. Text such as 1.5 makes the read fail.
    ''' </summary>
    Private dblAllowedWinField As Integer

    Private marketIdField As String

    Private eventTypeIdField As String

    Private eventTypeNameField As String

    Private marketDscField As String

    Private selectionNamesField As String

    ''' <summary>
    ''' Not Nullable, so a missing element leaves Date.MinValue rather than Nothing.
    ''' </summary>
    Private eventTimeField As Date

    Private rulesStringField As String

    Private sArrBookMakersField As String

    ''' <summary>
    ''' Non-nullable here, so an absent handicap reads as 0, whereas Runner.Handicap would read as
    ''' Nothing.
    ''' </summary>
    Private handicapField As Double

    Private noOfWinnersField As Integer

    ''' <summary>
    ''' This and the other Is properties are Integer flags, not Boolean. The element must hold a
    ''' number such as 0 or 1, and the words true or false fail to parse. discountAllowed, by
    ''' contrast, is Boolean and accepts true, false, 1 or 0.
    ''' </summary>
    Private isPersistenceEnabledField As Integer

    Private isTurnInPlayEnabledField As Integer

    Private marketBaseRateField As Double

    Private discountAllowedField As Boolean

    Private walletField As String

    Private topMostIdField As String

    Private eventParentIdField As String

    Private isShowScoreField As Integer

    Private lineMarketIdsField As String

    Private isUnMatchBetAllowedField As Integer

    ''' <summary>
    ''' Nothing in this class gives Spare1 to Spare3 any meaning. They pass through as whatever text
    ''' the service sends, or Nothing if absent.
    ''' </summary>
    Private spare1Field As String

    Private spare2Field As String

    Private spare3Field As String

    Public Property dblAllowedWin() As Integer
        Get
            Return Me.dblAllowedWinField
        End Get
        Set
            Me.dblAllowedWinField = value
        End Set
    End Property

    Public Property marketId() As String
        Get
            Return Me.marketIdField
        End Get
        Set
            Me.marketIdField = value
        End Set
    End Property

    Public Property eventTypeId() As String
        Get
            Return Me.eventTypeIdField
        End Get
        Set
            Me.eventTypeIdField = value
        End Set
    End Property

    Public Property eventTypeName() As String
        Get
            Return Me.eventTypeNameField
        End Get
        Set
            Me.eventTypeNameField = value
        End Set
    End Property

    Public Property marketDsc() As String
        Get
            Return Me.marketDscField
        End Get
        Set
            Me.marketDscField = value
        End Set
    End Property

    Public Property selectionNames() As String
        Get
            Return Me.selectionNamesField
        End Get
        Set
            Me.selectionNamesField = value
        End Set
    End Property

    Public Property EventTime() As Date
        Get
            Return Me.eventTimeField
        End Get
        Set
            Me.eventTimeField = value
        End Set
    End Property

    Public Property rulesString() As String
        Get
            Return Me.rulesStringField
        End Get
        Set
            Me.rulesStringField = value
        End Set
    End Property

    Public Property sArrBookMakers() As String
        Get
            Return Me.sArrBookMakersField
        End Get
        Set
            Me.sArrBookMakersField = value
        End Set
    End Property

    Public Property handicap() As Double
        Get
            Return Me.handicapField
        End Get
        Set
            Me.handicapField = value
        End Set
    End Property

    Public Property NoOfWinners() As Integer
        Get
            Return Me.noOfWinnersField
        End Get
        Set
            Me.noOfWinnersField = value
        End Set
    End Property

    Public Property IsPersistenceEnabled() As Integer
        Get
            Return Me.isPersistenceEnabledField
        End Get
        Set
            Me.isPersistenceEnabledField = value
        End Set
    End Property

    Public Property IsTurnInPlayEnabled() As Integer
        Get
            Return Me.isTurnInPlayEnabledField
        End Get
        Set
            Me.isTurnInPlayEnabledField = value
        End Set
    End Property

    Public Property marketBaseRate() As Double
        Get
            Return Me.marketBaseRateField
        End Get
        Set
            Me.marketBaseRateField = value
        End Set
    End Property

    Public Property discountAllowed() As Boolean
        Get
            Return Me.discountAllowedField
        End Get
        Set
            Me.discountAllowedField = value
        End Set
    End Property

    Public Property wallet() As String
        Get
            Return Me.walletField
        End Get
        Set
            Me.walletField = value
        End Set
    End Property

    Public Property topMostId() As String
        Get
            Return Me.topMostIdField
        End Get
        Set
            Me.topMostIdField = value
        End Set
    End Property

    Public Property eventParentId() As String
        Get
            Return Me.eventParentIdField
        End Get
        Set
            Me.eventParentIdField = value
        End Set
    End Property

    Public Property isShowScore() As Integer
        Get
            Return Me.isShowScoreField
        End Get
        Set
            Me.isShowScoreField = value
        End Set
    End Property

    Public Property lineMarketIds() As String
        Get
            Return Me.lineMarketIdsField
        End Get
        Set
            Me.lineMarketIdsField = value
        End Set
    End Property

    Public Property isUnMatchBetAllowed() As Integer
        Get
            Return Me.isUnMatchBetAllowedField
        End Get
        Set
            Me.isUnMatchBetAllowedField = value
        End Set
    End Property

    Public Property Spare1() As String
        Get
            Return Me.spare1Field
        End Get
        Set
            Me.spare1Field = value
        End Set
    End Property

    Public Property Spare2() As String
        Get
            Return Me.spare2Field
        End Get
        Set
            Me.spare2Field = value
        End Set
    End Property

    Public Property Spare3() As String
        Get
            Return Me.spare3Field
        End Get
        Set
            Me.spare3Field = value
        End Set
    End Property
End Class

''' <summary>
''' Pairs one market id with a single string of further ids, and comes back as an array through
''' GDNFListCompletedEventArgs. Any separator inside sLineMarketIds is set by the sender; this class
''' neither checks nor splits it.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class clsLineMarketsData
    Inherits Object

    Private sBFMarketIdField As String

    Private sLineMarketIdsField As String

    Public Property sBFMarketId() As String
        Get
            Return Me.sBFMarketIdField
        End Get
        Set
            Me.sBFMarketIdField = value
        End Set
    End Property

    Public Property sLineMarketIds() As String
        Get
            Return Me.sLineMarketIdsField
        End Get
        Set
            Me.sLineMarketIdsField = value
        End Set
    End Property
End Class

''' <summary>
''' Every field is a String, prices and sizes included, so values arrive as raw text with no numeric
''' check on read. Parsing them, and handling empty or non-numeric text, falls to the caller. The
''' class is returned as an array through GDNew5CompletedEventArgs.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class clsSessionData
    Inherits Object

    ''' <summary>
    ''' A String here, whereas Runner.SelectionId is a Long, so matching the two needs a conversion.
    ''' For example, the text "007" and the number 7 are equal as numbers but differ as strings.
    ''' </summary>
    Private selectionIdField As String

    Private runnerNameField As String

    Private layPrice1Field As String

    Private laySize1Field As String

    Private backPrice1Field As String

    Private backSize1Field As String

    Private gameStatusField As String

    Private markStatusField As String

    Public Property SelectionId() As String
        Get
            Return Me.selectionIdField
        End Get
        Set
            Me.selectionIdField = value
        End Set
    End Property

    Public Property RunnerName() As String
        Get
            Return Me.runnerNameField
        End Get
        Set
            Me.runnerNameField = value
        End Set
    End Property

    Public Property LayPrice1() As String
        Get
            Return Me.layPrice1Field
        End Get
        Set
            Me.layPrice1Field = value
        End Set
    End Property

    Public Property LaySize1() As String
        Get
            Return Me.laySize1Field
        End Get
        Set
            Me.laySize1Field = value
        End Set
    End Property

    Public Property BackPrice1() As String
        Get
            Return Me.backPrice1Field
        End Get
        Set
            Me.backPrice1Field = value
        End Set
    End Property

    Public Property BackSize1() As String
        Get
            Return Me.backSize1Field
        End Get
        Set
            Me.backSize1Field = value
        End Set
    End Property

    Public Property GameStatus() As String
        Get
            Return Me.gameStatusField
        End Get
        Set
            Me.gameStatusField = value
        End Set
    End Property

    Public Property MarkStatus() As String
        Get
            Return Me.markStatusField
        End Get
        Set
            Me.markStatusField = value
        End Set
    End Property
End Class

''' <summary>
''' Holds the same BetId, Side, Price and Size as Order, plus matchId and MatchDate. Side is read by
''' member name here too, so unknown text fails the read.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class Match
    Inherits Object

    Private betIdField As String

    Private matchIdField As String

    Private sideField As Side

    Private priceField As Double

    Private sizeField As Double

    ''' <summary>
    ''' Non-nullable Date, so a missing element reads as Date.MinValue.
    ''' </summary>
    Private matchDateField As Date

    Public Property BetId() As String
        Get
            Return Me.betIdField
        End Get
        Set
            Me.betIdField = value
        End Set
    End Property

    ''' <summary>
    ''' The lower-case name means the element is matchId, while its neighbours start with a capital.
    ''' </summary>
    Public Property matchId() As String
        Get
            Return Me.matchIdField
        End Get
        Set
            Me.matchIdField = value
        End Set
    End Property

    Public Property Side() As Side
        Get
            Return Me.sideField
        End Get
        Set
            Me.sideField = value
        End Set
    End Property

    Public Property Price() As Double
        Get
            Return Me.priceField
        End Get
        Set
            Me.priceField = value
        End Set
    End Property

    Public Property Size() As Double
        Get
            Return Me.sizeField
        End Get
        Set
            Me.sizeField = value
        End Set
    End Property

    Public Property MatchDate() As Date
        Get
            Return Me.matchDateField
        End Get
        Set
            Me.matchDateField = value
        End Set
    End Property
End Class

''' <summary>
''' Three PriceSize lists per runner. Each one is Nothing when its element is absent, and
''' zero-length when the element is present but empty.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class ExchangePrices
    Inherits Object

    Private availableToBackField() As PriceSize

    Private availableToLayField() As PriceSize

    Private tradedVolumeField() As PriceSize

    Public Property AvailableToBack() As PriceSize()
        Get
            Return Me.availableToBackField
        End Get
        Set
            Me.availableToBackField = value
        End Set
    End Property

    Public Property AvailableToLay() As PriceSize()
        Get
            Return Me.availableToLayField
        End Get
        Set
            Me.availableToLayField = value
        End Set
    End Property

    Public Property TradedVolume() As PriceSize()
        Get
            Return Me.tradedVolumeField
        End Get
        Set
            Me.tradedVolumeField = value
        End Set
    End Property
End Class

''' <summary>
''' One market and its runners: the answer of GD0, GDNew3, GD4 and, as an array, GDNew2.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class MarketBook
    Inherits Object

    Private marketIdField As String

    ''' <summary>
    ''' Nothing when the response has no Runners element, so any loop over Runners needs a guard
    ''' first.
    ''' </summary>
    Private runnersField() As Runner

    Public Property MarketId() As String
        Get
            Return Me.marketIdField
        End Get
        Set
            Me.marketIdField = value
        End Set
    End Property

    Public Property Runners() As Runner()
        Get
            Return Me.runnersField
        End Get
        Set
            Me.runnersField = value
        End Set
    End Property
End Class

''' <summary>
''' A bet not yet matched. The Side text must match a Side member name or the read fails.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Class Order
    Inherits Object

    Private betIdField As String

    ''' <summary>
    ''' Side's first member, Back, is its zero value. An Order built in code without setting Side is
    ''' sent as Back, and a response missing the element also reads as Back.
    ''' </summary>
    Private sideField As Side

    Private priceField As Double

    Private sizeField As Double

    Public Property BetId() As String
        Get
            Return Me.betIdField
        End Get
        Set
            Me.betIdField = value
        End Set
    End Property

    Public Property Side() As Side
        Get
            Return Me.sideField
        End Get
        Set
            Me.sideField = value
        End Set
    End Property

    Public Property Price() As Double
        Get
            Return Me.priceField
        End Get
        Set
            Me.priceField = value
        End Set
    End Property

    ''' <summary>
    ''' Neither Price nor Size is checked here. A zero or negative value is sent and received
    ''' unchanged.
    ''' </summary>
    Public Property Size() As Double
        Get
            Return Me.sizeField
        End Get
        Set
            Me.sizeField = value
        End Set
    End Property
End Class

''' <summary>
''' A removed runner carries its RemovalDate.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Enum RunnerStatus

    '''<remarks/>
    Active

    '''<remarks/>
    Removed
End Enum

'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3752.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://thenewws.org/")>  _
Public Enum Side

    '''<remarks/>
    Back

    '''<remarks/>
    Lay
End Enum

''' <summary>
''' The handler signature for the GD0 completion event. The sender is the object that raised the
''' event, and e carries either the MarketBook or the failure.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GD0CompletedEventHandler(ByVal sender As Object, ByVal e As GD0CompletedEventArgs)

''' <summary>
''' Reports one asynchronous GD0 call. The inherited Error, Cancelled and UserState hold the
''' failure, the cancellation flag and the token the caller passed in when starting the call.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GD0CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' Holds the call's return values as objects. Only index 0 is ever read.
    ''' </summary>
    Private results() As Object

    ''' <summary>
    ''' Friend, so only code in this assembly builds these objects. The exception and the cancelled
    ''' flag go to the base class, which Result consults before it touches the results array.
    ''' </summary>
    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Throws instead of returning when the call did not succeed. RaiseExceptionIfNecessary
    ''' rethrows a recorded Error wrapped in TargetInvocationException, or, with no error but
    ''' Cancelled set, throws InvalidOperationException. Test Error and Cancelled first to avoid the
    ''' throw.
    ''' </summary>
    Public ReadOnly Property Result() As MarketBook
        Get
            Me.RaiseExceptionIfNecessary
            ' CType on a reference type: a Nothing element yields Nothing, while an object of any
            ' other type throws InvalidCastException.
            Return CType(Me.results(0),MarketBook)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for the GDNew3 completion event, whose Result is a single MarketBook.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNew3CompletedEventHandler(ByVal sender As Object, ByVal e As GDNew3CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNew3CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Works like GD0's Result: it throws on error or cancellation, otherwise it casts results(0)
    ''' to MarketBook.
    ''' </summary>
    Public ReadOnly Property Result() As MarketBook
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),MarketBook)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNew4, whose result is plain text.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNew4CompletedEventHandler(ByVal sender As Object, ByVal e As GDNew4CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNew4CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' The string is returned exactly as received. Any parsing is up to the caller, and a Nothing
    ''' first result gives Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNew5, whose result is an array of clsSessionData.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNew5CompletedEventHandler(ByVal sender As Object, ByVal e As GDNew5CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNew5CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Each read returns the same array instance held in results, so changing an element through
    ''' one read is visible to later reads of Result.
    ''' </summary>
    Public ReadOnly Property Result() As clsSessionData()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),clsSessionData())
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNew6, whose result is a string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNew6CompletedEventHandler(ByVal sender As Object, ByVal e As GDNew6CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNew6CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Throws on error or cancellation before casting, as in the other Result properties.
    ''' </summary>
    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNF, whose result is a string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNFCompletedEventHandler(ByVal sender As Object, ByVal e As GDNFCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNFCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNFList, whose result is an array of clsLineMarketsData.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNFListCompletedEventHandler(ByVal sender As Object, ByVal e As GDNFListCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNFListCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' The array may be Nothing or zero-length depending on what the response held, so guard before
    ''' indexing into it.
    ''' </summary>
    Public ReadOnly Property Result() As clsLineMarketsData()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),clsLineMarketsData())
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GDNew2, the one call here whose result is an array of MarketBook
''' rather than a single one.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GDNew2CompletedEventHandler(ByVal sender As Object, ByVal e As GDNew2CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GDNew2CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Each MarketBook in the array carries its own Runners, which may in turn be Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As MarketBook()
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),MarketBook())
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for clsGetTheMC, whose result is a string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub clsGetTheMCCompletedEventHandler(ByVal sender As Object, ByVal e As clsGetTheMCCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class clsGetTheMCCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GetTheMarketCateloge, whose result is one clsVisitedEvents record.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GetTheMarketCatelogeCompletedEventHandler(ByVal sender As Object, ByVal e As GetTheMarketCatelogeCompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GetTheMarketCatelogeCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Returns a single clsVisitedEvents. Its numeric fields read as 0 when absent, since none of
    ''' them is Nullable.
    ''' </summary>
    Public ReadOnly Property Result() As clsVisitedEvents
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),clsVisitedEvents)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for gtd1, whose result is a string.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub gtd1CompletedEventHandler(ByVal sender As Object, ByVal e As gtd1CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class gtd1CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),String)
        End Get
    End Property
End Class

''' <summary>
''' The handler signature for GD4, whose result is a single MarketBook, the same shape GD0 and
''' GDNew3 return.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0")>  _
Public Delegate Sub GD4CompletedEventHandler(ByVal sender As Object, ByVal e As GD4CompletedEventArgs)

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3752.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code")>  _
Public Class GD4CompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results() As Object

    Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    ''' <summary>
    ''' Throws on error or cancellation; otherwise it returns results(0) as a MarketBook, or Nothing
    ''' if that element is Nothing.
    ''' </summary>
    Public ReadOnly Property Result() As MarketBook
        Get
            Me.RaiseExceptionIfNecessary
            Return CType(Me.results(0),MarketBook)
        End Get
    End Property
End Class
