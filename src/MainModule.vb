''' <summary>
''' Every field in this module is set by one shared initializer, in declaration order, the first
''' time any member of the module is touched. If StringResolver.GetString throws during that pass,
''' the failure surfaces as a TypeInitializationException, and every field here stays unusable for
''' the rest of the process.
''' </summary>
Module UiStrings
    ''' <summary>
    ''' Text1 has no initializer, so it is Nothing rather than an empty string until something
    ''' assigns it. Calling .Length on it throws NullReferenceException, while Len(Text1) returns 0.
    ''' </summary>
    Public Text1 As String
    ''' <summary>
    ''' This equals Integer.MaxValue (2^31 - 1). Because VB checks arithmetic by default,
    ''' MaxIntValue + 1 raises OverflowException instead of wrapping to -2147483648.
    ''' </summary>
    Public MaxIntValue As Integer = 2147483647
    Public DefaultBufferSize As Integer = 200
    ''' <summary>
    ''' The numbers are lookup keys and are passed as they stand. Several fields share a key, such
    ''' as Text3, Text4 and Text59, so they start with equal text. They are still separate fields,
    ''' and reassigning one leaves the others unchanged.
    ''' </summary>
    Public Text2 As String = StringResolver.GetString(2131694691)
    Public Text3 As String = StringResolver.GetString(2131694654)
    Public Text4 As String = StringResolver.GetString(2131694654)
    Public Text5 As String = StringResolver.GetString(2131694639)
    Public Text6 As String = StringResolver.GetString(2131694639)
    Public Text7 As String = StringResolver.GetString(2131692939)
    Public Text8 As String = StringResolver.GetString(2131694601)
    Public Text9 As String = StringResolver.GetString(2131694601)
    Public Text10 As String = StringResolver.GetString(2131694601)
    Public Text11 As String = StringResolver.GetString(2131695066)
    Public Text12 As String = StringResolver.GetString(2131694998)
    ''' <summary>
    ''' Flag1 starts True. A Boolean field with no initializer, like those in NativeMethods, starts
    ''' False.
    ''' </summary>
    Public Flag1 As Boolean = True
    Public Text13 As String = StringResolver.GetString(2131694910)
    Public Text14 As String = StringResolver.GetString(2131694910)
    Public Text15 As String = StringResolver.GetString(2131694331)
    Public Text16 As String = StringResolver.GetString(2131694280)
    Public Text17 As String = StringResolver.GetString(2131694239)
    Public Text18 As String = StringResolver.GetString(2131694178)
    Public Text19 As String = StringResolver.GetString(2131694129)
    Public Text20 As String = StringResolver.GetString(2131694528)
    Public Text21 As String = StringResolver.GetString(2131694527)
    Public Text22 As String = StringResolver.GetString(2131694504)
    Public Text23 As String = StringResolver.GetString(2131694501)
    Public Text24 As String = StringResolver.GetString(2131693923)
    Public Text25 As String = StringResolver.GetString(2131693908)
    Public Text26 As String = StringResolver.GetString(2131693893)
    Public Text27 As String = StringResolver.GetString(2131693872)
    Public Text28 As String = StringResolver.GetString(2131693861)
    Public Text29 As String = StringResolver.GetString(2131693826)
    Public Text30 As String = StringResolver.GetString(2131697407)
    Public Text31 As String = StringResolver.GetString(2131697388)
    Public Text32 As String = StringResolver.GetString(2131697373)
    Public Text33 As String = StringResolver.GetString(2131697344)
    Public Text34 As String = StringResolver.GetString(2131697329)
    Public Text35 As String = StringResolver.GetString(2131697326)
    Public Text36 As String = StringResolver.GetString(2131697297)
    Public Text37 As String = StringResolver.GetString(2131697284)
    Public Text38 As String = StringResolver.GetString(2131697271)
    Public Text39 As String = StringResolver.GetString(2131697248)
    Public Text40 As String = StringResolver.GetString(2131697233)
    Public Text41 As String = StringResolver.GetString(2131697222)
    Public Text42 As String = StringResolver.GetString(2131697199)
    Public Text43 As String = StringResolver.GetString(2131697170)
    Public Text44 As String = StringResolver.GetString(2131697653)
    Public Text45 As String = StringResolver.GetString(2131697608)
    Public Text46 As String = StringResolver.GetString(2131697593)
    Public Text47 As String = StringResolver.GetString(2131697578)
    Public Text48 As String = StringResolver.GetString(2131697567)
    Public Text49 As String = StringResolver.GetString(2131697548)
    Public Text50 As String = StringResolver.GetString(2131697548)
    Public Text51 As String = StringResolver.GetString(2131697529)
    Public Text52 As String = StringResolver.GetString(2131697526)
    Public Text53 As String = StringResolver.GetString(2131697509)
    Public Text54 As String = StringResolver.GetString(2131697502)
    Public Text55 As String = StringResolver.GetString(2131697475)
    Public Text56 As String = StringResolver.GetString(2131697460)
    Public Text57 As String = StringResolver.GetString(2131694504)
    Public Text58 As String = StringResolver.GetString(2131697433)
    Public Text59 As String = StringResolver.GetString(2131694654)
    Public Text60 As String = StringResolver.GetString(2131697420)
    Public Text61 As String = StringResolver.GetString(2131696887)
    Public Text62 As String = StringResolver.GetString(2131696858)
    Public Text63 As String = StringResolver.GetString(2131696845)
    Public Text64 As String = StringResolver.GetString(2131696828)
    Public Text65 As String = StringResolver.GetString(2131696803)
    Public Text66 As String = StringResolver.GetString(2131696770)
    Public Text67 As String = StringResolver.GetString(2131696759)
    ''' <summary>
    ''' The Width and Height fields are Short, which holds -32768 to 32767. Assigning a larger
    ''' Integer throws OverflowException; for example, CShort(40000) fails. Each pair is a separate
    ''' public field, so changing one size does not affect any other pair.
    ''' </summary>
    Public Width1 As Short = 27
    Public Height1 As Short = 20
    Public Width2 As Short = 32
    Public Height2 As Short = 20
    Public Text68 As String = StringResolver.GetString(2131696726)
    Public Text69 As String = StringResolver.GetString(2131696693)
    Public Text70 As String = StringResolver.GetString(2131696656)
    Public Text71 As String = StringResolver.GetString(2131696645)
    Public Width3 As Short = 16
    Public Height3 As Short = 20
    Public Width4 As Short = 43
    Public Height4 As Short = 20
    ''' <summary>
    ''' Text72 is declared Object even though it holds a String. Under Option Strict On, callers
    ''' must convert it, for example with CStr, before passing it where a String is expected. Under
    ''' Option Strict Off, operations on it bind late.
    ''' </summary>
    Public Text72 As Object = StringResolver.GetString(2131697114)
    Public Text73 As String = StringResolver.GetString(2131697103)
    Public Text74 As String = StringResolver.GetString(2131697072)
    Public Text75 As String = StringResolver.GetString(2131697061)
    Public Width5 As Short = 33
    Public Height5 As Short = 20
    Public Width6 As Short = 33
    Public Height6 As Short = 20
    Public Text76 As String = StringResolver.GetString(2131697032)
    Public Text77 As String = StringResolver.GetString(2131696995)
    Public Text78 As String = StringResolver.GetString(2131696976)
    Public Text79 As String = StringResolver.GetString(2131696953)
    Public Text80 As String = StringResolver.GetString(2131696946)
    Public Text81 As String = StringResolver.GetString(2131696921)
    Public Text82 As String = StringResolver.GetString(2131696914)
    Public Text83 As String = StringResolver.GetString(2131696369)
    Public Text84 As String = StringResolver.GetString(2131696354)
    Public Text85 As String = StringResolver.GetString(2131696327)
    Public Text86 As String = StringResolver.GetString(2131696296)
    Public Text87 As String = StringResolver.GetString(2131696285)
    Public Text88 As String = StringResolver.GetString(2131696244)
    Public Text89 As String = StringResolver.GetString(2131696177)
    Public Text90 As String = StringResolver.GetString(2131696160)
    Public Text91 As String = StringResolver.GetString(2131696151)
    Public Text92 As String = StringResolver.GetString(2131696130)
    ''' <summary>
    ''' Space(30) appends thirty spaces after the looked-up text, so a 12-character result becomes
    ''' 42 characters. Trimming the value removes that padding.
    ''' </summary>
    Public Text93 As String = StringResolver.GetString(2131696631) & Space(30)
    Public Text94 As String = StringResolver.GetString(2131696953)
    Public Text95 As String = StringResolver.GetString(2131696946)
    ''' <summary>
    ''' This field gets the same thirty-space padding as Text93. For example, a 20-character result
    ''' becomes 50 characters.
    ''' </summary>
    Public Text96 As String = StringResolver.GetString(2131696598) & Space(30)
    Public Text97 As String = StringResolver.GetString(2131696565)
    Public Text98 As String = StringResolver.GetString(2131696546)
    Public Text99 As String = StringResolver.GetString(2131696535)
    Public Text100 As String = StringResolver.GetString(2131696516)
    Public Text101 As String = StringResolver.GetString(2131696489)
    Public Text102 As String = StringResolver.GetString(2131696489)
    Public Text103 As String = StringResolver.GetString(2131696476)
    Public Text104 As String = StringResolver.GetString(2131696449)
    Public Text105 As String = StringResolver.GetString(2131696440)
    Public Text106 As String = StringResolver.GetString(2131696437)
    Public Text107 As String = StringResolver.GetString(2131696430)
    Public Text108 As String = StringResolver.GetString(2131696411)
    Public Text109 As String = StringResolver.GetString(2131696404)
    Public Text110 As String = StringResolver.GetString(2131696385)
    Public Text111 As String = StringResolver.GetString(2131695866)
    Public Text112 As String = StringResolver.GetString(2131695866)
    Public Text113 As String = StringResolver.GetString(2131695851)
    Public Text114 As String = StringResolver.GetString(2131695844)
    Public Text115 As String = StringResolver.GetString(2131695825)
    Public Text116 As String = StringResolver.GetString(2131695808)
    Public Text117 As String = StringResolver.GetString(2131697373)
    Public Text118 As String = StringResolver.GetString(2131695779)
    Public Text119 As String = StringResolver.GetString(2131695748)
    Public Text120 As String = StringResolver.GetString(2131695721)
    Public Width7 As Short = 32
    Public Height7 As Short = 20
    Public Text121 As String = StringResolver.GetString(2131695664)
    Public Text122 As String = StringResolver.GetString(2131695653)
    Public Width8 As Short = 32
    Public Height8 As Short = 20
    Public Text123 As String = StringResolver.GetString(2131695636)
    Public Text124 As String = StringResolver.GetString(2131696121)
    Public Width9 As Short = 32
    Public Height9 As Short = 20
    Public Text125 As String = StringResolver.GetString(2131697388)
    Public Text126 As String = StringResolver.GetString(2131695779)
    Public Text127 As String = StringResolver.GetString(2131695748)
    Public Text128 As String = StringResolver.GetString(2131695721)
    Public Width10 As Short = 32
    Public Height10 As Short = 20
    Public Text129 As String = StringResolver.GetString(2131695664)
    Public Text130 As String = StringResolver.GetString(2131695653)
    Public Width11 As Short = 32
    Public Height11 As Short = 20
    Public Text131 As String = StringResolver.GetString(2131695636)
    Public Text132 As String = StringResolver.GetString(2131696121)
    Public Width12 As Short = 32
    Public Height12 As Short = 20
    Public Text133 As String = StringResolver.GetString(2131696114)
    Public Text134 As String = StringResolver.GetString(2131696089)
    Public Text135 As String = StringResolver.GetString(2131696078)
    Public Text136 As String = StringResolver.GetString(2131696055)
    Public Text137 As String = StringResolver.GetString(2131696016)
    Public Text138 As String = StringResolver.GetString(2131695748)
    Public Text139 As String = StringResolver.GetString(2131695979)
    Public Width13 As Short = 32
    Public Height13 As Short = 20
    Public Text140 As String = StringResolver.GetString(2131695664)
    Public Text141 As String = StringResolver.GetString(2131695653)
    Public Width14 As Short = 32
    Public Height14 As Short = 20
    Public Text142 As String = StringResolver.GetString(2131695636)
    Public Text143 As String = StringResolver.GetString(2131696121)
    Public Width15 As Short = 32
    Public Height15 As Short = 20
    Public Text144 As String = StringResolver.GetString(2131695956)
    Public Text145 As String = StringResolver.GetString(2131695927)
    Public Text146 As String = StringResolver.GetString(2131715720)
    Public Text147 As String = StringResolver.GetString(2131715631)
    Public Text148 As String = StringResolver.GetString(2131715600)
    Public Width16 As Short = 23
    Public Height16 As Short = 18
    Public Text149 As String = StringResolver.GetString(2131695664)
    Public Text150 As String = StringResolver.GetString(2131716095)
    Public Width17 As Short = 23
    Public Height17 As Short = 18
    Public Text151 As String = StringResolver.GetString(2131716076)
    Public Text152 As String = StringResolver.GetString(2131716071)
    Public Text153 As String = StringResolver.GetString(2131716062)
    Public Text154 As String = StringResolver.GetString(2131716041)
    Public Text155 As String = StringResolver.GetString(2131693923)
    Public Text156 As String = StringResolver.GetString(2131716032)
    Public Text157 As String = StringResolver.GetString(2131694504)
    Public Text158 As String = StringResolver.GetString(2131695748)
    ''' <summary>
    ''' Text159 starts as String.Empty, not a lookup result. Unlike Text1, it is never Nothing at
    ''' startup, so .Length returns 0 instead of throwing.
    ''' </summary>
    Public Text159 As String = String.Empty
    Public Width18 As Short = 32
    Public Height18 As Short = 20
    Public Text160 As String = StringResolver.GetString(2131695664)
    Public Text161 As String = String.Empty
    Public Width19 As Short = 33
    Public Height19 As Short = 20
    Public Text162 As String = StringResolver.GetString(2131715957)
    Public Text163 As String = String.Empty
    Public Width20 As Short = 33
    Public Height20 As Short = 20
    Public Text164 As String = StringResolver.GetString(2131715942)
    Public Text165 As String = StringResolver.GetString(2131695748)
    Public Text166 As String = StringResolver.GetString(2131715913)
    Public Width21 As Short = 42
    Public Height21 As Short = 20
    Public Text167 As String = StringResolver.GetString(2131695664)
    Public Text168 As String = StringResolver.GetString(2131695653)
    Public Width22 As Short = 43
    Public Height22 As Short = 20
    Public Text169 As String = StringResolver.GetString(2131695636)
    Public Text170 As String = StringResolver.GetString(2131696121)
    Public Width23 As Short = 43
    Public Height23 As Short = 20
    Public Text171 As String = StringResolver.GetString(2131715910)
    Public Text172 As String = StringResolver.GetString(2131715881)
    Public Text173 As String = StringResolver.GetString(2131697502)
    Public Text174 As String = StringResolver.GetString(2131694654)
    Public Text175 As String = StringResolver.GetString(2131715864)
    Public Text176 As String = StringResolver.GetString(2131715849)
    Public Text177 As String = StringResolver.GetString(2131715298)
    Public Text178 As String = StringResolver.GetString(2131715281)
    Public Text179 As String = StringResolver.GetString(2131715248)
    Public Text180 As String = StringResolver.GetString(2131715247)
    Public Text181 As String = StringResolver.GetString(2131715212)
    Public Text182 As String = StringResolver.GetString(2131715195)
    Public Text183 As String = StringResolver.GetString(2131715174)
    Public Text184 As String = StringResolver.GetString(2131695653)
    Public Width24 As Short = 32
    Public Height24 As Short = 20
    Public Text185 As String = StringResolver.GetString(2131696995)
    Public Text186 As String = StringResolver.GetString(2131715147)
    Public Text187 As String = StringResolver.GetString(2131715132)
    Public Width25 As Short = 33
    Public Height25 As Short = 20
    Public Text188 As String = StringResolver.GetString(2131695664)
    Public Text189 As String = StringResolver.GetString(2131695653)
    Public Width26 As Short = 33
    Public Height26 As Short = 20
    Public Text190 As String = StringResolver.GetString(2131695636)
    Public Text191 As String = StringResolver.GetString(2131696121)
    Public Width27 As Short = 33
    Public Height27 As Short = 20
    Public Text192 As String = StringResolver.GetString(2131715103)
    Public Text193 As String = String.Empty
    Public Text194 As String = StringResolver.GetString(2131715074)
    Public Text195 As String = String.Empty
    Public Text196 As String = StringResolver.GetString(2131715561)
    Public Text197 As String = StringResolver.GetString(2131715558)
    Public Text198 As String = StringResolver.GetString(2131715543)
    Public Text199 As String = StringResolver.GetString(2131715514)
    Public Text200 As String = StringResolver.GetString(2131715489)
    Public Text201 As String = StringResolver.GetString(2131715478)
    Public Text202 As String = StringResolver.GetString(2131715147)
    Public Text203 As String = StringResolver.GetString(2131715463)
    Public Width28 As Short = 33
    Public Height28 As Short = 20
    Public Text204 As String = StringResolver.GetString(2131695664)
    Public Text205 As String = StringResolver.GetString(2131695653)
    Public Width29 As Short = 33
    Public Height29 As Short = 20
    Public Text206 As String = StringResolver.GetString(2131695636)
    Public Text207 As String = StringResolver.GetString(2131696121)
    Public Width30 As Short = 33
    Public Height30 As Short = 20
    Public Text208 As String = StringResolver.GetString(2131715103)
    Public Text209 As String = String.Empty
    Public Text210 As String = StringResolver.GetString(2131715074)
    Public Text211 As String = String.Empty
    Public Text212 As String = StringResolver.GetString(2131715561)
    Public Text213 As String = StringResolver.GetString(2131715558)
    Public Text214 As String = StringResolver.GetString(2131715428)
    Public Text215 As String = StringResolver.GetString(2131715514)
    Public Text216 As String = StringResolver.GetString(2131697548)
    Public Text217 As String = StringResolver.GetString(2131715405)
    Public Text218 As String = StringResolver.GetString(2131715364)
    Public Text219 As String = StringResolver.GetString(2131715345)
    ''' <summary>
    ''' The LayoutValue fields are plain Integers with no range check. The pair 30 and 120 appears
    ''' twice, at LayoutValue1/2 and LayoutValue5/6, as independent fields.
    ''' </summary>
    Public LayoutValue1 As Integer = 30
    Public Text220 As String = StringResolver.GetString(2131715330)
    Public LayoutValue2 As Integer = 120
    Public Text221 As String = StringResolver.GetString(2131714805)
    Public Text222 As String = StringResolver.GetString(2131714776)
    Public Text223 As String = StringResolver.GetString(2131714731)
    Public LayoutValue3 As Integer = 260
    Public Text224 As String = StringResolver.GetString(2131715330)
    Public LayoutValue4 As Integer = 370
    Public Text225 As String = StringResolver.GetString(2131714708)
    Public Text226 As String = StringResolver.GetString(2131715364)
    Public Text227 As String = StringResolver.GetString(2131714695)
    Public LayoutValue5 As Integer = 30
    Public Text228 As String = StringResolver.GetString(2131714678)
    Public LayoutValue6 As Integer = 120
    Public Text229 As String = StringResolver.GetString(2131714649)
    Public Text230 As String = StringResolver.GetString(2131714638)
    Public Text231 As String = StringResolver.GetString(2131714731)
    Public LayoutValue7 As Integer = 142
    Public Text232 As String = StringResolver.GetString(2131715330)
    Public LayoutValue8 As Integer = 254
    Public Text233 As String = StringResolver.GetString(2131714607)
    Public Text234 As String = StringResolver.GetString(2131714574)
    Public Text235 As String = StringResolver.GetString(2131715033)
    Public Text236 As String = StringResolver.GetString(2131697578)
    Public Text237 As String = StringResolver.GetString(2131715008)
    Public Text238 As String = StringResolver.GetString(2131714987)
    Public Text239 As String = StringResolver.GetString(2131714980)
    Public Text240 As String = StringResolver.GetString(2131714987)
    Public Text241 As String = StringResolver.GetString(2131715147)
    Public Text242 As String = StringResolver.GetString(2131714945)
    Public Width31 As Short = 33
    Public Height31 As Short = 20
    Public Text243 As String = StringResolver.GetString(2131714922)
    Public Text244 As String = StringResolver.GetString(2131714895)
    Public Text245 As String = StringResolver.GetString(2131714276)
    Public Text246 As String = StringResolver.GetString(2131714247)
    Public Text247 As String = StringResolver.GetString(2131714120)
    Public Text248 As String = StringResolver.GetString(2131714105)
    Public Text249 As String = StringResolver.GetString(2131695664)
    Public Text250 As String = StringResolver.GetString(2131695653)
    Public Width32 As Short = 33
    Public Height32 As Short = 20
    Public Text251 As String = StringResolver.GetString(2131695636)
    Public Text252 As String = StringResolver.GetString(2131696121)
    Public Width33 As Short = 32
    Public Height33 As Short = 20
    Public Text253 As String = StringResolver.GetString(2131697567)
    Public Text254 As String = StringResolver.GetString(2131714084)
    Public Text255 As String = StringResolver.GetString(2131714079)
    Public Text256 As String = StringResolver.GetString(2131714056)
    Public Text257 As String = StringResolver.GetString(2131714053)
    Public Text258 As String = StringResolver.GetString(2131714556)
    Public Text259 As String = StringResolver.GetString(2131715147)
    Public Text260 As String = StringResolver.GetString(2131714945)
    Public Width34 As Short = 32
    Public Height34 As Short = 20
    Public Text261 As String = StringResolver.GetString(2131695664)
    Public Text262 As String = StringResolver.GetString(2131695653)
    Public Width35 As Short = 32
    Public Height35 As Short = 20
    Public Text263 As String = StringResolver.GetString(2131695636)
    Public Text264 As String = StringResolver.GetString(2131696121)
    Public Width36 As Short = 32
    Public Height36 As Short = 20
    Public Text265 As String = StringResolver.GetString(2131696546)
    Public Text266 As String = StringResolver.GetString(2131714527)
    Public Text267 As String = StringResolver.GetString(2131714510)
    Public Text268 As String = StringResolver.GetString(2131714079)
    Public Text269 As String = StringResolver.GetString(2131714056)
    Public Text270 As String = StringResolver.GetString(2131714053)
    Public Text271 As String = StringResolver.GetString(2131714483)
    Public Text272 As String = StringResolver.GetString(2131696440)
    Public Text273 As String = StringResolver.GetString(2131714476)
    Public Text274 As String = StringResolver.GetString(2131714461)
    Public Text275 As String = StringResolver.GetString(2131714454)
    Public Text276 As String = StringResolver.GetString(2131714427)
    Public Width37 As Short = 33
    Public Height37 As Short = 19
    Public Text277 As String = StringResolver.GetString(2131696770)
    Public Text278 As String = StringResolver.GetString(2131714408)
    Public Width38 As Short = 33
    Public Height38 As Short = 20
    Public Text279 As String = StringResolver.GetString(2131695664)
    Public Text280 As String = StringResolver.GetString(2131695653)
    Public Width39 As Short = 33
    Public Height39 As Short = 20
    Public Text281 As String = StringResolver.GetString(2131696535)
    Public Text282 As String = StringResolver.GetString(2131714527)
    Public Text283 As String = StringResolver.GetString(2131714510)
    Public Text284 As String = StringResolver.GetString(2131714079)
    Public Text285 As String = StringResolver.GetString(2131714056)
    Public Text286 As String = StringResolver.GetString(2131714053)
    Public Text287 As String = StringResolver.GetString(2131714393)
    Public Text288 As String = StringResolver.GetString(2131714390)
    Public Text289 As String = StringResolver.GetString(2131696440)
    Public Text290 As String = StringResolver.GetString(2131714476)
    Public Text291 As String = StringResolver.GetString(2131714461)
    Public Text292 As String = StringResolver.GetString(2131714454)
    Public Text293 As String = StringResolver.GetString(2131714427)
    Public Width40 As Short = 33
    Public Height40 As Short = 19
    Public Text294 As String = StringResolver.GetString(2131696770)
    Public Text295 As String = StringResolver.GetString(2131714408)
    Public Width41 As Short = 33
    Public Height41 As Short = 20
    Public Text296 As String = StringResolver.GetString(2131695664)
    Public Text297 As String = StringResolver.GetString(2131695653)
    Public Width42 As Short = 33
    Public Height42 As Short = 20
End Module

''' <summary>
''' Fields here with no initializer start zeroed: Booleans are False, numbers are 0, and Strings and
''' structure String members are Nothing. The Declare statements have no Charset clause, so String
''' arguments are marshaled as ANSI.
''' </summary>
Module NativeMethods
    ''' <summary>
    ''' CurrentRecord and the other structure-typed fields are value types. Dim r = CurrentRecord
    ''' makes a copy, and changes to r do not reach CurrentRecord until r is assigned back. Setting
    ''' a member directly, as in CurrentRecord.FirstEnabled = True, changes the field itself.
    ''' </summary>
    Public CurrentRecord As ProcessRecord
    Public RecordSettings As TimeStamp
    Public CurrentColors As ColorValues
    Public StatusFlag1 As Boolean
    Public StatusFlag2 As Boolean
    Public NumberValue1 As Integer
    Public WordValue1 As UShort
    Public TextSetting1 As String
    Public StatusFlag3 As Boolean
    Public StatusFlag4 As Boolean
    Public NumberValue2 As Integer
    Public NumberValue3 As Integer
    Public NumberValue4 As Integer
    Public NumberValue5 As Integer
    Public NumberValue6 As Integer
    Public NumberValue7 As Integer
    Public NumberValue8 As Integer
    Public NumberValue9 As Integer
    Public NumberValue10 As Integer
    Public NumberValue11 As Integer
    Public NumberValue12 As Integer
    Public NumberValue13 As Integer
    Public TextSetting2 As String
    Public StatusFlag5 As Boolean
    Public StatusFlag6 As Boolean
    Public WordValue2 As UShort
    Public WordValue3 As UShort
    Public TextSetting3 As String
    Public TextSetting4 As String
    Public NumberValue14 As Integer
    Public TextSetting5 As String
    Public TextSetting6 As String
    Public StatusFlag7 As Boolean
    Public CurrentSession As SessionDetails
    Public CurrentDisplay As DisplayInfo
    Public CurrentOptions As OptionFlags
    Public CurrentDimensions As Dimensions

    ''' <summary>
    ''' RegisterHotKey returns nonzero on success. It returns zero on failure, for example when the
    ''' same key combination is already registered. Each successful registration is paired with
    ''' UnregisterHotKey using the same hwnd and id.
    ''' </summary>
    Public Declare Function RegisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer, ByVal fsModifiers As Integer, ByVal vk As Integer) As Integer
    Public Declare Function UnregisterHotKey Lib "user32" (ByVal hwnd As Integer, ByVal id As Integer) As Integer
    ''' <summary>
    ''' The ANSI marshaling matches the A entry point, so characters outside the current code page
    ''' do not survive the call. A return of 0 means failure. Because the return type is Short, atom
    ''' values of &amp;H8000 and above read as negative; for example, &amp;HC000 arrives as -16384.
    ''' </summary>
    Public Declare Function GlobalAddAtomA Lib "kernel32.dll" (ByVal lpString As String) As Short
    ''' <summary>
    ''' Each successful GlobalAddAtomA call for the same string raises that atom's reference count
    ''' by one. The atom remains in the global table until an equal number of GlobalDeleteAtom
    ''' calls.
    ''' </summary>
    Public Declare Function GlobalDeleteAtom Lib "kernel32" (ByVal nAtom As Integer) As Integer
    ''' <summary>
    ''' OpenProcess returns zero on failure. A nonzero handle stays open, and holds the process
    ''' object, until it is passed to CloseHandle once.
    ''' </summary>
    Public Declare Function OpenProcess Lib "kernel32" (ByVal dwDesiredAccess As Long, ByVal bInheritHandle As Long, ByVal dwProcessId As Long) As Long
    Public Declare Function CloseHandle Lib "kernel32" (ByVal hObject As Long) As Long
    ''' <summary>
    ''' SetCursorPos takes screen coordinates, not coordinates relative to a form's client area.
    ''' </summary>
    Public Declare Function SetCursorPos Lib "user32" (ByVal x As Integer, ByVal y As Integer) As Long
    ''' <summary>
    ''' ReleaseCapture only releases mouse capture held by a window that belongs to the calling
    ''' thread.
    ''' </summary>
    Public Declare Function ReleaseCapture Lib "user32" () As Long
    ''' <summary>
    ''' SendMessageA is synchronous. It returns only after the target window procedure has handled
    ''' the message, so sending to a window whose thread is not pumping messages blocks the caller.
    ''' </summary>
    Public Declare Function SendMessageA Lib "user32" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Long
    ''' <summary>
    ''' GetSystemMetrics returns 0 for an unknown index, so a 0 result cannot be told apart from a
    ''' metric whose real value is zero.
    ''' </summary>
    Public Declare Function GetSystemMetrics Lib "user32" (ByVal nIndex As Integer) As Integer

    Public UnsignedValue1 As UInteger = 135UI

    ''' <summary>
    ''' ProcessRecord holds two groups of fields with the same shape. Each group has a flag, a name,
    ''' a UShort number (0 to 65535), a text and an Integer. Its Strings start as Nothing.
    ''' </summary>
    Public Structure ProcessRecord
        Public FirstEnabled As Boolean
        Public FirstName As String
        Public FirstNumber As UShort
        Public FirstText As String
        Public FirstValue As Integer
        Public SecondEnabled As Boolean
        Public SecondName As String
        Public SecondNumber As UShort
        Public SecondText As String
        Public SecondValue As Integer
    End Structure

    ''' <summary>
    ''' Each Part is a UShort from 0 to 65535, and Total is a UInteger from 0 to 4294967295. Total
    ''' is stored on its own and is not computed from the parts in this structure.
    ''' </summary>
    Public Structure TimeStamp
        Public Part1 As UShort
        Public Part2 As UShort
        Public Part3 As UShort
        Public Part4 As UShort
        Public Total As UInteger
    End Structure

    ''' <summary>
    ''' The channels are UShort, so they can hold values up to 65535. Passing a value above 255 to
    ''' Color.FromArgb throws ArgumentException.
    ''' </summary>
    Public Structure ColorValues
        Public Red As UShort
        Public Green As UShort
        Public Blue As UShort
    End Structure

    ''' <summary>
    ''' PositionX and PositionY are signed and may be negative. Width and Height are UInteger, so
    ''' subtracting a larger value from a smaller one throws OverflowException; for example, 100UI -
    ''' 200UI fails.
    ''' </summary>
    Public Structure DisplayInfo
        Public PositionX As Integer
        Public PositionY As Integer
        Public Width As UInteger
        Public Height As UInteger
        Public IsShown As Boolean
        Public Index As UInteger
        Public Text1 As String
        Public Text2 As String
        Public Text3 As String
        Public IsActive As Boolean
    End Structure

    ''' <summary>
    ''' SessionDetails has eleven String members, which start as Nothing, and one UInteger, Number,
    ''' which starts at 0.
    ''' </summary>
    Public Structure SessionDetails
        Public Detail1 As String
        Public Detail2 As String
        Public Detail3 As String
        Public Detail4 As String
        Public Detail5 As String
        Public Detail6 As String
        Public Number As UInteger
        Public Detail7 As String
        Public Detail8 As String
        Public Detail9 As String
        Public Detail10 As String
        Public Detail11 As String
    End Structure

    ''' <summary>
    ''' OptionFlags starts with every option False and OptionText as Nothing.
    ''' </summary>
    Public Structure OptionFlags
        Public Option1 As Boolean
        Public Option2 As Boolean
        Public Option3 As Boolean
        Public Option4 As Boolean
        Public Option5 As Boolean
        Public Option6 As Boolean
        Public Option7 As Boolean
        Public OptionText As String
        Public Option8 As Boolean
    End Structure

    ''' <summary>
    ''' X and Y are signed, and Width and Height are unsigned. CInt(Width) throws OverflowException
    ''' when Width is above 2147483647.
    ''' </summary>
    Public Structure Dimensions
        Public X As Integer
        Public Y As Integer
        Public Width As UInteger
        Public Height As UInteger
    End Structure
End Module

''' <summary>
''' This module holds four parallel sets of Windows Media Encoder COM objects. Each field stays
''' Nothing until assigned. Setting a field to Nothing does not release the COM object at once;
''' release happens at garbage collection unless Marshal.ReleaseComObject or FinalReleaseComObject
''' is called. These are shared module fields, so an assigned object stays reachable for the life of
''' the process unless the field is cleared.
''' </summary>
Module EncoderState
    Public _profileInfo As ProfileInfo
    Public _profileSettings As ProfileSettings
    ''' <summary>
    ''' The first set has no video source, custom profile or audience field. Sets two and three have
    ''' all of them. Set four has a video source but no custom profile or audience.
    ''' </summary>
    Public _encoder As WMEncoderLib.WMEncoder
    Public SourceGroups As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup As WMEncoderLib.IWMEncSourceGroup2
    Public AudioSource As WMEncoderLib.IWMEncAudioSource
    Public Profiles As WMEncoderLib.IWMEncProfileCollection
    Public Profile As WMEncoderLib.IWMEncProfile
    Public OutputFile As WMEncoderLib.IWMEncFile
    Public Value1 As Integer
    Public Value2 As Integer
    Public Encoder2 As WMEncoderLib.WMEncoder
    Public SourceGroups2 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup2 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource2 As WMEncoderLib.IWMEncVideoSource2
    Public AudioSource2 As WMEncoderLib.IWMEncAudioSource
    Public Profiles2 As WMEncoderLib.IWMEncProfileCollection
    Public Profile2 As WMEncoderLib.IWMEncProfile
    Public CustomProfile2 As WMEncoderLib.WMEncProfile2
    Public Audience2 As WMEncoderLib.IWMEncAudienceObj
    Public OutputFile2 As WMEncoderLib.IWMEncFile
    Public Value3 As Integer
    Public Value4 As Integer
    Public Encoder3 As WMEncoderLib.WMEncoder
    Public SourceGroups3 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup3 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource3 As WMEncoderLib.IWMEncVideoSource2
    Public AudioSource3 As WMEncoderLib.IWMEncAudioSource
    Public Profiles3 As WMEncoderLib.IWMEncProfileCollection
    Public Profile3 As WMEncoderLib.IWMEncProfile
    Public CustomProfile3 As WMEncoderLib.WMEncProfile2
    Public Audience3 As WMEncoderLib.IWMEncAudienceObj
    Public OutputFile3 As WMEncoderLib.IWMEncFile
    Public Value5 As Integer
    Public Value6 As Integer
    Public Encoder4 As WMEncoderLib.WMEncoder
    Public SourceGroups4 As WMEncoderLib.IWMEncSourceGroupCollection
    Public SourceGroup4 As WMEncoderLib.IWMEncSourceGroup2
    Public VideoSource4 As WMEncoderLib.IWMEncVideoSource2
    Public AudioSource4 As WMEncoderLib.IWMEncAudioSource
    Public Profiles4 As WMEncoderLib.IWMEncProfileCollection
    Public Profile4 As WMEncoderLib.IWMEncProfile
    Public OutputFile4 As WMEncoderLib.IWMEncFile
    Public Value7 As Integer
    Public Value8 As Integer
    ''' <summary>
    ''' DataViewIndex starts at 0, and DataViews and DataView start as Nothing.
    ''' </summary>
    Public DataViews As WMEncoderLib.IWMEncDataViewCollection
    Public DataView As WMPREVIEWLib.WMEncDataView
    Public DataViewIndex As Integer
    ''' <summary>
    ''' These strings are resolved once, during this module's shared initialization, in the same way
    ''' as UiStrings. EncoderText2 and EncoderText3 share a key, and so do EncoderText6 and
    ''' EncoderText7.
    ''' </summary>
    Public EncoderText1 As String = StringResolver.GetString(2131717438)
    Public EncoderText2 As String = StringResolver.GetString(2131691131)
    Public EncoderText3 As String = StringResolver.GetString(2131691131)
    Public EncoderText4 As String = StringResolver.GetString(2131691071)
    Public EncoderText5 As String = StringResolver.GetString(2131717420)
    Public EncoderText6 As String = StringResolver.GetString(2131717376)
    Public EncoderText7 As String = StringResolver.GetString(2131717376)
    Public EncoderText8 As String = StringResolver.GetString(2131716835)

    ''' <summary>
    ''' ProfileInfo and ProfileSettings are value types with String members that start as Nothing.
    ''' Copying one copies all four members.
    ''' </summary>
    Public Structure ProfileInfo
        Public Entry1 As String
        Public Entry2 As String
        Public Entry3 As String
        Public Entry4 As String
    End Structure

    Public Structure ProfileSettings
        Public Setting1 As String
        Public Setting2 As String
        Public Setting3 As String
        Public Setting4 As String
    End Structure
End Module
