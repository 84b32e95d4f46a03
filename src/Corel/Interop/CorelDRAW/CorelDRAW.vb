' Declares managed views of a drawing application's COM automation objects: enums for the numeric
' options its members take, and interfaces whose members are bound by dispatch ID. Control
' typically runs from a document's ActiveLayer, whose CreateArtisticText returns a Shape. A Shape
' exposes its Text, Fill, Outline, position and size, and can be duplicated, grouped or aligned
' against a ShapeRange. A ShapeRange collects shapes for bulk delete, duplicate, group or
' selection. The TypeIdentifier attributes let the runtime treat these types as the same types as
' identically identified declarations in other assemblies, and Option Strict forces explicit
' conversions between these enums and Integer.
Option Explicit On 
Option Strict On

Namespace Corel.Interop.CorelDRAW
#Region "Enums"
''' <summary>
''' Horizontal values use the two low bits and vertical values the next two: HCenter 3 is Left Or
''' Right (1 Or 2), and VCenter 12 is Top Or Bottom (4 Or 8). A horizontal and a vertical value
''' therefore never share a bit, so Left Or Top gives 5, a number no single member holds.
''' AlignToShapeRange takes values of this type.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrAlignType")> _
Public Enum cdrAlignType
    cdrAlignLeft = 1
    cdrAlignRight = 2
    cdrAlignHCenter = 3
    cdrAlignTop = 4
    cdrAlignBottom = 8
    cdrAlignVCenter = 12
End Enum
''' <summary>
''' Zero means no alignment, and Mixed (6) is what CreateArtisticText passes for Alignment when the
''' caller leaves it out.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrAlignment")> _
Public Enum cdrAlignment
    cdrNoAlignment = 0
    cdrLeftAlignment = 1
    cdrRightAlignment = 2
    cdrCenterAlignment = 3
    cdrFullJustifyAlignment = 4
    cdrForceJustifyAlignment = 5
    cdrMixedAlignment = 6
End Enum
''' <summary>
''' The numbers jump from 3 to 8, so 4 through 7 name no member. A range test such as value &lt;=
''' cdrHatchFill would accept 5 even though no fill type has that number, so compare against the
''' named members instead.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrFillType")> _
Public Enum cdrFillType
    cdrNoFill = 0
    cdrUniformFill = 1
    cdrFountainFill = 2
    cdrPostscriptFill = 3
    cdrTextureFill = 8
    cdrPatternFill = 9
    cdrHatchFill = 10
End Enum
''' <summary>
''' Mixed (7) is the default CreateArtisticText sends for Underline when it is omitted.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrFontLine")> _
Public Enum cdrFontLine
    cdrNoFontLine = 0
    cdrSingleThinFontLine = 1
    cdrSingleThinWordFontLine = 2
    cdrSingleThickFontLine = 3
    cdrSingleThickWordFontLine = 4
    cdrDoubleThinFontLine = 5
    cdrDoubleThinWordFontLine = 6
    cdrMixedFontLine = 7
End Enum
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrOutlineType")> _
Public Enum cdrOutlineType
    cdrNoOutline = 0
    cdrOutline = 1
    cdrEnhancedOutline = 2
End Enum
''' <summary>
''' Numbered from 0 to 27 without gaps, and read through Shape.Type. An enum variable can still hold
''' any Integer, so a number the application returns outside this range is kept as it is rather than
''' rejected.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrShapeType")> _
Public Enum cdrShapeType
    cdrNoShape = 0
    cdrRectangleShape = 1
    cdrEllipseShape = 2
    cdrCurveShape = 3
    cdrPolygonShape = 4
    cdrBitmapShape = 5
    cdrTextShape = 6
    cdrGroupShape = 7
    cdrSelectionShape = 8
    cdrGuidelineShape = 9
    cdrBlendGroupShape = 10
    cdrExtrudeGroupShape = 11
    cdrOLEObjectShape = 12
    cdrContourGroupShape = 13
    cdrLinearDimensionShape = 14
    cdrBevelGroupShape = 15
    cdrDropShadowGroupShape = 16
    cdr3DObjectShape = 17
    cdrArtisticMediaGroupShape = 18
    cdrConnectorShape = 19
    cdrMeshFillShape = 20
    cdrCustomShape = 21
    cdrCustomEffectGroupShape = 22
    cdrSymbolShape = 23
    cdrHTMLFormObjectShape = 24
    cdrHTMLActiveObjectShape = 25
    cdrPerfectShape = 26
    cdrEPSShape = 27
End Enum
''' <summary>
''' BoundingBox (2) is the value AlignToShapeRange uses when TextAlignOrigin is omitted.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTextAlignOrigin")> _
Public Enum cdrTextAlignOrigin
    cdrTextAlignFirstBaseline = 0
    cdrTextAlignLastBaseline = 1
    cdrTextAlignBoundingBox = 2
End Enum
''' <summary>
''' Members are not in numeric order (Johab 130 follows OEM 255, and Mac 77 sits near the end), so
''' declaration order says nothing about value. Mixed is the only negative value, -1, and it is
''' CreateArtisticText's default CharSet.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTextCharSet")> _
Public Enum cdrTextCharSet
    cdrCharSetMixed = -1
    cdrCharSetANSI = 0
    cdrCharSetDefault = 1
    cdrCharSetSymbol = 2
    cdrCharSetShiftJIS = 128
    cdrCharSetHangul = 129
    cdrCharSetChineseBig5 = 136
    cdrCharSetOEM = 255
    cdrCharSetJohab = 130
    cdrCharSetHebrew = 177
    cdrCharSetArabic = 178
    cdrCharSetGreek = 161
    cdrCharSetTurkish = 162
    cdrCharSetVietnamese = 163
    cdrCharSetThai = 222
    cdrCharSetEastEurope = 238
    cdrCharSetRussian = 204
    cdrCharSetMac = 77
    cdrCharSetBaltic = 186
End Enum
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTextFrames")> _
Public Enum cdrTextFrames
    cdrThisFrameOnly = 0
    cdrStartAtThisFrame = 1
    cdrAllFrames = 2
End Enum
''' <summary>
''' Only the members that this file names; their numbers are not known here, and no code here sends them.
''' </summary>
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTextLanguage")> _
Public Enum cdrTextLanguage
    cdrLanguageNone
End Enum
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTextType")> _
Public Enum cdrTextType
    ''' <summary>
    ''' This enum has one named member, yet Text.Type can hand back any Integer in it, so a Select
    ''' Case over that value needs a Case Else.
    ''' </summary>
    cdrArtisticText
End Enum
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrTriState")> _
Public Enum cdrTriState
    ''' <summary>
    ''' cdrUndefined, the only member, is the default CreateArtisticText passes for both Bold and
    ''' Italic.
    ''' </summary>
    cdrUndefined
End Enum
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute("fbf4300f-d921-11d1-b806-00a0c90646a9", "Corel.Interop.CorelDRAW.cdrUnit")> _
Public Enum cdrUnit
    ''' <summary>
    ''' Document.Unit reads and writes this type, so any unit number the application reports is held
    ''' here even when no member names it.
    ''' </summary>
    cdrInch
End Enum
#End Region
#Region "Interfaces"
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0009-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawColor
    ''' <summary>
    ''' The four CMYK properties that follow sit two dispatch IDs apart (…820, …822, …824, …826), so
    ''' no member's ID can be found by adding one to a neighbour's.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743819)> _
    Sub CMYKAssign(<Global.System.Runtime.InteropServices.[In]()> ByVal Cyan As Integer, <Global.System.Runtime.InteropServices.[In]()> ByVal Magenta As Integer, <Global.System.Runtime.InteropServices.[In]()> ByVal Yellow As Integer, <Global.System.Runtime.InteropServices.[In]()> ByVal Black As Integer)
    <Global.System.Runtime.InteropServices.DispId(1610743820)> _
    Property CMYKCyan() As Integer
    <Global.System.Runtime.InteropServices.DispId(1610743822)> _
    Property CMYKMagenta() As Integer
    ''' <summary>
    ''' Members appear in dispatch-ID order, the same order as CMYKAssign's arguments: cyan,
    ''' magenta, yellow, black.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743824)> _
    Property CMYKYellow() As Integer
    <Global.System.Runtime.InteropServices.DispId(1610743826)> _
    Property CMYKBlack() As Integer
    ''' <summary>
    ''' Takes another Color, which is the interface that inherits IDrawColor, and marshals it as a
    ''' COM interface pointer rather than copying its fields.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743864)> _
    Sub CopyAssign(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Color As Color)
    ''' <summary>
    ''' The window handle is optional and defaults to 0 when omitted; the call's Boolean result is
    ''' handed back unchanged.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743890)> _
    Function UserAssignEx(<Global.System.Runtime.InteropServices.[In]()> Optional ByVal ParentWindowHandle As Integer = 0) As Boolean
End Interface

<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Reflection.DefaultMember("Name")> _
<Global.System.Runtime.InteropServices.Guid("398C0017-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawDocument
    ''' <summary>
    ''' DispId 0 together with DefaultMember("Name") makes Name the default member, so late-bound
    ''' use of the document object itself reads or writes this string.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(0)> _
    Property Name() As String
    ''' <summary>
    ''' Page declares no members, so callers can only hold or pass on the page they get back.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743818)> _
    ReadOnly Property ActivePage() As Page
    ''' <summary>
    ''' ActiveLayer is where new text is created: its CreateArtisticText returns the Shape that the
    ''' rest of these interfaces work on.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743819)> _
    ReadOnly Property ActiveLayer() As Layer
    <Global.System.Runtime.InteropServices.DispId(1610743827)> _
    Property Unit() As cdrUnit
    ''' <summary>
    ''' CommandName is optional with no default value and is sent as a BSTR. Neither this call nor
    ''' EndCommandGroup returns a handle that links the two, so the pairing rests only on the order
    ''' of the caller's calls.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743843)> _
    Sub BeginCommandGroup(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal CommandName As String)
    <Global.System.Runtime.InteropServices.DispId(1610743844)> _
    Sub EndCommandGroup()
    <Global.System.Runtime.InteropServices.DispId(1610743866)> _
    Sub SaveSettings(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Tag As String)
    ''' <summary>
    ''' Tag has the same optional BSTR form as in SaveSettings, so a string given to one can be
    ''' passed unchanged to the other.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743867)> _
    Sub RestoreSettings(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Tag As String)
    <Global.System.Runtime.InteropServices.DispId(1610743881)> _
    Property PreserveSelection() As Boolean
End Interface

<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0033-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawLayer
    ''' <summary>
    ''' Only Left, Bottom and Text are required; each omitted option falls back to a "none", "mixed"
    ''' or "undefined" member. Those defaults are LanguageID cdrLanguageNone, CharSet Mixed (-1),
    ''' Size 0, Bold and Italic Undefined, Underline Mixed (7) and Alignment Mixed (6). For example,
    ''' CreateArtisticText(1, 2, "A") sends all of those defaults, and the returned Shape's Text
    ''' property reaches the new string.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743835)> _
    Function CreateArtisticText(<Global.System.Runtime.InteropServices.[In]()> ByVal Left As Double, <Global.System.Runtime.InteropServices.[In]()> ByVal Bottom As Double, <Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Text As String, <Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.DefaultParameterValueAttribute(cdrTextLanguage.cdrLanguageNone)> ByVal LanguageID As cdrTextLanguage, <Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.DefaultParameterValueAttribute(cdrTextCharSet.cdrCharSetMixed)> ByVal CharSet As cdrTextCharSet, <Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.Optional(), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.BStr)> ByVal Font As String, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal Size As Single = 0, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal Bold As cdrTriState = cdrTriState.cdrUndefined, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal Italic As cdrTriState = cdrTriState.cdrUndefined, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal Underline As cdrFontLine = cdrFontLine.cdrMixedFontLine, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal Alignment As cdrAlignment = cdrAlignment.cdrMixedAlignment) As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> Shape
End Interface

<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0050-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawShape
    <Global.System.Runtime.InteropServices.DispId(1610743812)> _
    Property Name() As String
    <Global.System.Runtime.InteropServices.DispId(1610743814)> _
    ReadOnly Property Shapes() As Shapes
    <Global.System.Runtime.InteropServices.DispId(1610743816)> _
    Property PositionX() As Double
    <Global.System.Runtime.InteropServices.DispId(1610743818)> _
    Property PositionY() As Double
    <Global.System.Runtime.InteropServices.DispId(1610743820)> _
    Property SizeWidth() As Double
    <Global.System.Runtime.InteropServices.DispId(1610743822)> _
    Property SizeHeight() As Double
    <Global.System.Runtime.InteropServices.DispId(1610743828)> _
    ReadOnly Property Type() As cdrShapeType
    <Global.System.Runtime.InteropServices.DispId(1610743829)> _
    ReadOnly Property Outline() As Outline
    ''' <summary>
    ''' Fill is the only one of Outline, Fill and Text declared with a setter, so a Fill object can
    ''' be assigned to a shape, while the other two can only be read.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743830)> _
    Property Fill() As Fill
    <Global.System.Runtime.InteropServices.DispId(1610743831)> _
    ReadOnly Property Text() As Text
    <Global.System.Runtime.InteropServices.DispId(1610743832)> _
    Sub Delete()
    ''' <summary>
    ''' Both offsets default to Nothing, which for a Double is 0, so Duplicate() with no arguments
    ''' sends 0 and 0.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743833)> _
    Function Duplicate(<Global.System.Runtime.InteropServices.[In]()> Optional ByVal OffsetX As Double = Nothing, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal OffsetY As Double = Nothing) As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> Shape
    <Global.System.Runtime.InteropServices.DispId(1610743836)> _
    Property RotationAngle() As Double
    ''' <summary>
    ''' Returns the result as a Shape, the same type Duplicate returns, so further calls on it go
    ''' through IDrawShape.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743844)> _
    Function Group() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> Shape
    <Global.System.Runtime.InteropServices.DispId(1610743890)> _
    Property Selected() As Boolean
    ''' <summary>
    ''' Type is a cdrAlignType, whose horizontal and vertical values occupy separate bits. When
    ''' TextAlignOrigin is omitted, BoundingBox (2) is sent.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743947)> _
    Sub AlignToShapeRange(<Global.System.Runtime.InteropServices.[In]()> ByVal Type As cdrAlignType, <Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal ShapeRange As ShapeRange, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal TextAlignOrigin As cdrTextAlignOrigin = cdrTextAlignOrigin.cdrTextAlignBoundingBox)
End Interface

<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0051-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawShapeRange
    Inherits System.Collections.IEnumerable
    ''' <summary>
    ''' IndexOrName is an Object marshaled as a VARIANT, so either a number or a string can be
    ''' passed. Because it is the Default property with DispId 0, writing range(x) in Visual Basic
    ''' calls it.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(0)> _
    Default ReadOnly Property Item(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Struct)> ByVal IndexOrName As Object) As Shape
    ''' <summary>
    ''' DispId -4 marks the standard COM enumerator member. The custom marshaler wraps the returned
    ''' IEnumVARIANT as an IEnumerator, which is what lets For Each walk a ShapeRange.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(-4)> _
    Function GetEnumerator() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.CustomMarshaler, MarshalType:="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")> System.Collections.IEnumerator
    ''' <summary>
    ''' Add takes one Shape, whereas AddRange below takes a whole ShapeRange; both are sent as
    ''' interface pointers.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743813)> _
    Sub Add(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal Shape As Shape)
    <Global.System.Runtime.InteropServices.DispId(1610743821)> _
    Sub Delete()
    ''' <summary>
    ''' The offsets default to 0 as in Shape.Duplicate, but the result here is a ShapeRange holding
    ''' the copies, not a single Shape.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743825)> _
    Function Duplicate(<Global.System.Runtime.InteropServices.[In]()> Optional ByVal OffsetX As Double = Nothing, <Global.System.Runtime.InteropServices.[In]()> Optional ByVal OffsetY As Double = Nothing) As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> ShapeRange
    ''' <summary>
    ''' Turns the range into a single Shape, so the result can be used with Shape members such as
    ''' AlignToShapeRange or Delete.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743827)> _
    Function Group() As <Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> Shape
    <Global.System.Runtime.InteropServices.DispId(1610743828)> _
    Sub RemoveAll()
    <Global.System.Runtime.InteropServices.DispId(1610743856)> _
    Sub AddRange(<Global.System.Runtime.InteropServices.[In](), Global.System.Runtime.InteropServices.MarshalAs(Global.System.Runtime.InteropServices.UnmanagedType.Interface)> ByVal ShapeRange As ShapeRange)
    <Global.System.Runtime.InteropServices.DispId(1610743870)> _
    Sub CreateSelection()
    <Global.System.Runtime.InteropServices.DispId(1610743929)> _
    ReadOnly Property Shapes() As Shapes
End Interface

<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Reflection.DefaultMember("Contents")> _
<Global.System.Runtime.InteropServices.Guid("398C005C-8583-4382-B9A1-4BDF347594AC")> _
Public Interface IDrawText
    <Global.System.Runtime.InteropServices.DispId(1610743808)> _
    ReadOnly Property Type() As cdrTextType
    ''' <summary>
    ''' Contents is a parameterized property whose Frames argument defaults to cdrAllFrames (2).
    ''' Reading text.Contents with no argument therefore passes 2, while cdrThisFrameOnly (0) or
    ''' cdrStartAtThisFrame (1) must be given explicitly.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743828)> _
    Property Contents(<Global.System.Runtime.InteropServices.[In]()> Optional ByVal Frames As cdrTextFrames = cdrTextFrames.cdrAllFrames) As String
    ''' <summary>
    ''' TextRange declares no members, so the Story can only be held or passed on.
    ''' </summary>
    <Global.System.Runtime.InteropServices.DispId(1610743839)> _
    ReadOnly Property Story() As TextRange
End Interface

''' <summary>
''' The coclass interfaces: each carries the Guid of the IDraw interface it inherits.
''' </summary>
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0009-8583-4382-B9A1-4BDF347594AC")> _
Public Interface Color
    Inherits IDrawColor
End Interface
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0033-8583-4382-B9A1-4BDF347594AC")> _
Public Interface Layer
    Inherits IDrawLayer
End Interface
''' <summary>
''' The IDraw interfaces return Shape, not IDrawShape, so every member a caller reaches on a Shape
''' comes through this inheritance.
''' </summary>
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0050-8583-4382-B9A1-4BDF347594AC")> _
Public Interface Shape
    Inherits IDrawShape
End Interface
''' <summary>
''' ShapeRange inherits IDrawShapeRange, and through it IEnumerable, which is how For Each reaches
''' the custom-marshaled enumerator.
''' </summary>
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C0051-8583-4382-B9A1-4BDF347594AC")> _
Public Interface ShapeRange
    Inherits IDrawShapeRange
End Interface
<Global.System.Runtime.InteropServices.ComImport()> _
<Global.System.Runtime.InteropServices.TypeIdentifierAttribute()> _
<Global.System.Runtime.InteropServices.Guid("398C005C-8583-4382-B9A1-4BDF347594AC")> _
Public Interface Text
    Inherits IDrawText
End Interface
''' <summary>
''' This file holds no interface for these, so they stay empty and carry no Guid.
''' </summary>
Public Interface Page
End Interface
''' <summary>
''' Shapes, Outline, Fill and TextRange are all returned by Shape, ShapeRange or Text members but
''' declare nothing themselves. A caller can only store, compare or pass these values, or assign a
''' Fill back to a shape.
''' </summary>
Public Interface Shapes
End Interface
Public Interface Outline
End Interface
Public Interface Fill
End Interface
Public Interface TextRange
End Interface
#End Region
End Namespace
