' Gives client code typed methods for calling every operation of one SOAP web service over HTTP.
' Each operation appears three times: a blocking method, a Begin method that starts the call and
' returns an IAsyncResult, and an End method that collects the outcome. All three pack their
' arguments into an object array in declared order and hand it, with the operation name as a
' string, to Invoke, BeginInvoke or EndInvoke inherited from SoapHttpClientProtocol. Each then
' casts element 0 of the returned array to the declared result type. The constructor fixes the
' endpoint, and the only state this class adds is the logindurumValue header object, which only
' serino_oku sends.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace depowebservice
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members. DesignerCategory "code"
    ''' makes designers open the class as plain code. WebServiceBinding names the binding
    ''' Service1Soap in the same namespace the operation attributes use. Inheriting
    ''' SoapHttpClientProtocol supplies Url, timeouts, credentials and the Invoke machinery. Invoke
    ''' finds a method's SOAP metadata by looking up the public method whose name equals its string
    ''' argument. Renaming a method without its string, or the other way round, therefore compiles
    ''' but fails when the call is made.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/")>  _
    Public Class Service1
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for logindurumValue. Its current value is what serino_oku puts in the SOAP
        ''' header, because that method's SoapHeaderAttribute names the property. No other
        ''' operation's attribute refers to it. The value persists across calls on the same proxy
        ''' instance until it is reassigned.
        ''' </summary>
        Private logindurumValueField As logindurum
        
        ''' <summary>
        ''' The constructor only fixes the endpoint. A caller that needs another server assigns Url
        ''' after construction and before the first call, because each Invoke and BeginInvoke reads
        ''' Url when it builds its request.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Fixed endpoint used by every operation below unless a caller overwrites Url on the
            ' instance. The same address applies to blocking and Begin calls alike.
            Me.Url = "http://service.example:12256/deposerviceerp.asmx"
        End Sub
        
        ''' <summary>
        ''' Property named by the string in serino_oku's SoapHeaderAttribute. The protocol finds it
        ''' by reflection using that exact name, so renaming it without changing the attribute
        ''' string breaks serino_oku at run time, not at compile time. For the attribute to accept
        ''' it, its type logindurum has to derive from SoapHeader.
        ''' </summary>
        Public Property logindurumValue() As logindurum
            Get
                Return Me.logindurumValueField
            End Get
            Set
                Me.logindurumValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The attribute binds this method to one service operation. Its first argument is sent as
        ''' the SOAPAction HTTP header. RequestNamespace and ResponseNamespace set the namespace of
        ''' the wrapper elements, and Literal use means the body follows the XML schema directly.
        ''' Wrapped style puts all ten arguments inside one element named after the operation, each
        ''' as a child element named after its parameter (tablo, paletno and so on). Renaming a
        ''' parameter therefore changes the XML the service receives. Every operation below carries
        ''' an attribute of the same shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Palet_SayimAl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Palet_SayimAl(ByVal tablo As System.Data.DataTable, ByVal paletno As String, ByVal terminal As String, ByVal aciklama As String, ByVal kullanici As String, ByVal depo As String, ByVal kategori As String, ByVal firma_no As String, ByVal donemno As String, ByVal logo As Boolean) As Boolean
            ' Invoke pairs the array's values with the method's parameters by position, so this
            ' order must match the declaration above. Swapping terminal and aciklama here would
            ' compile and send each value under the other's element name. Invoke blocks until the
            ' response arrives. On a SOAP fault or a transport failure it throws instead of
            ' returning.
            Dim results() As Object = Me.Invoke("pda_Palet_SayimAl", New Object() {tablo, paletno, terminal, aciklama, kullanici, depo, kategori, firma_no, donemno, logo})
            ' results holds the return value at index 0; ByRef parameters would follow it, but
            ' this signature has none. CType turns a Nothing at index 0 into False, so a missing
            ' result cannot be told apart from a false reply.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Starts the same operation without blocking. The callback runs once the response or a
        ''' failure is ready, and asyncState comes back as IAsyncResult.AsyncState. This method has
        ''' no SOAP attribute because BeginInvoke takes its metadata from pda_Palet_SayimAl by name.
        ''' That is why this array must list the same ten values in the same order as the blocking
        ''' method.
        ''' </summary>
        Public Function Beginpda_Palet_SayimAl(ByVal tablo As System.Data.DataTable, ByVal paletno As String, ByVal terminal As String, ByVal aciklama As String, ByVal kullanici As String, ByVal depo As String, ByVal kategori As String, ByVal firma_no As String, ByVal donemno As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Palet_SayimAl", New Object() {tablo, paletno, terminal, aciklama, kullanici, depo, kategori, firma_no, donemno, logo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Needs the IAsyncResult that Beginpda_Palet_SayimAl returned on this same proxy instance.
        ''' EndInvoke waits if the call is still running and rethrows any fault that occurred, so
        ''' errors appear only when this method is called. The same False-for-Nothing conversion
        ''' applies as in the blocking form.
        ''' </summary>
        Public Function Endpda_Palet_SayimAl(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends eight values: a DataTable, strings, a Date and a Boolean. XML serialization of
        ''' tablogelen includes its schema and needs a table name set, and tarih goes as an
        ''' xs:dateTime. The parameter list matches pda_urun_alim_IrsaliyesiKaydet exactly. Only the
        ''' operation name in the attribute and in the Invoke string tells the two apart, so a slip
        ''' between them compiles and reaches the other operation without any error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_urun_iade_IrsaliyesiKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_urun_iade_IrsaliyesiKaydet(ByVal tablogelen As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean, ByVal fisno As String, ByVal carikod As String) As Boolean
            ' Logo is capitalised here and becomes the element name exactly as spelled. XML names
            ' are case-sensitive, so this element differs from the lowercase logo sent by several
            ' other operations.
            Dim results() As Object = Me.Invoke("pda_urun_iade_IrsaliyesiKaydet", New Object() {tablogelen, terminal, kuladi, firma_no, tarih, Logo, fisno, carikod})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the eight operation values followed by callback and asyncState. BeginInvoke keeps
        ''' those last two out of the SOAP body and uses them only to report completion.
        ''' </summary>
        Public Function Beginpda_urun_iade_IrsaliyesiKaydet(ByVal tablogelen As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean, ByVal fisno As String, ByVal carikod As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_urun_iade_IrsaliyesiKaydet", New Object() {tablogelen, terminal, kuladi, firma_no, tarih, Logo, fisno, carikod}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' A false reply and an empty result both come back as False, because CType maps Nothing to
        ''' False.
        ''' </summary>
        Public Function Endpda_urun_iade_IrsaliyesiKaydet(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Identical in signature and array layout to the iade operation above. Only the
        ''' SOAPAction, the wrapper element name and the Invoke string differ. The DataTable is
        ''' written with its schema, so the column names and types chosen on the client are what the
        ''' service reads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_urun_alim_IrsaliyesiKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_urun_alim_IrsaliyesiKaydet(ByVal tablogelen As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean, ByVal fisno As String, ByVal carikod As String) As Boolean
            ' fisno and carikod come last, after the Date and the Boolean. An argument list built
            ' for the iade call lines up with this one position for position.
            Dim results() As Object = Me.Invoke("pda_urun_alim_IrsaliyesiKaydet", New Object() {tablogelen, terminal, kuladi, firma_no, tarih, Logo, fisno, carikod})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking method's array. Any parameter added there must be added here and in
        ''' the signature, or the asynchronous path sends a differently shaped request.
        ''' </summary>
        Public Function Beginpda_urun_alim_IrsaliyesiKaydet(ByVal tablogelen As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean, ByVal fisno As String, ByVal carikod As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_urun_alim_IrsaliyesiKaydet", New Object() {tablogelen, terminal, kuladi, firma_no, tarih, Logo, fisno, carikod}, callback, asyncState)
        End Function
        
        Public Function Endpda_urun_alim_IrsaliyesiKaydet(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends four location strings (bolum, blok, raf, kat), then terminal and kullanici, then
        ''' two Integers. tbllotyeriIdsi and LotAdresYeriId are adjacent values of the same type, so
        ''' swapping them at a call site compiles, and only their element names keep them apart in
        ''' the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLotYerlestir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLotYerlestir(ByVal bolum As String, ByVal blok As String, ByVal raf As String, ByVal kat As String, ByVal terminal As String, ByVal kullanici As String, ByVal tbllotyeriIdsi As Integer, ByVal LotAdresYeriId As Integer) As Boolean
            ' Worked case: pda_UrunLotYerlestir("A", "1", "2", "3", "T1", "u", 7, 9) produces one
            ' pda_UrunLotYerlestir element with the children bolum=A, blok=1, raf=2, kat=3,
            ' terminal=T1, kullanici=u, tbllotyeriIdsi=7 and LotAdresYeriId=9, in that order.
            Dim results() As Object = Me.Invoke("pda_UrunLotYerlestir", New Object() {bolum, blok, raf, kat, terminal, kullanici, tbllotyeriIdsi, LotAdresYeriId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_UrunLotYerlestir(ByVal bolum As String, ByVal blok As String, ByVal raf As String, ByVal kat As String, ByVal terminal As String, ByVal kullanici As String, ByVal tbllotyeriIdsi As Integer, ByVal LotAdresYeriId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLotYerlestir", New Object() {bolum, blok, raf, kat, terminal, kullanici, tbllotyeriIdsi, LotAdresYeriId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean from the finished call. If the service failed, EndInvoke throws here
        ''' instead.
        ''' </summary>
        Public Function Endpda_UrunLotYerlestir(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends eleven values: strings, two Doubles, two Dates and one Boolean. anamiktar and
        ''' birimmiktari are adjacent Doubles, so the compiler accepts them swapped. sktdate and
        ''' UretimTarihi are both Dates, with yerlestirilecektendus and lotno between them, and each
        ''' is told apart only by its position in the array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLotAcVeKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLotAcVeKaydet(ByVal urunlogref As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal sktdate As Date, ByVal yerlestirilecektendus As Boolean, ByVal lotno As String, ByVal UretimTarihi As Date, ByVal Partino As String) As Boolean
            ' Index 0 is urunlogref and index 10 is Partino, so the array has eleven slots. The
            ' Begin method builds the same eleven in the same order.
            Dim results() As Object = Me.Invoke("pda_UrunLotAcVeKaydet", New Object() {urunlogref, firmano, terminal, kullanici, anamiktar, birimmiktari, sktdate, yerlestirilecektendus, lotno, UretimTarihi, Partino})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_UrunLotAcVeKaydet(ByVal urunlogref As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal sktdate As Date, ByVal yerlestirilecektendus As Boolean, ByVal lotno As String, ByVal UretimTarihi As Date, ByVal Partino As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLotAcVeKaydet", New Object() {urunlogref, firmano, terminal, kullanici, anamiktar, birimmiktari, sktdate, yerlestirilecektendus, lotno, UretimTarihi, Partino}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunLotAcVeKaydet(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends eighteen values. The first eleven follow the order of pda_UrunLotAcVeKaydet,
        ''' except that the first element is named stokkodu instead of urunlogref. The service
        ''' therefore receives a differently named first child even when the same string is passed.
        ''' Seven strings follow Partino.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLotAcVeKaydetUretim", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLotAcVeKaydetUretim(ByVal stokkodu As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal sktdate As Date, ByVal yerlestirilecektendus As Boolean, ByVal lotno As String, ByVal UretimTarihi As Date, ByVal Partino As String, ByVal PersonelNo As String, ByVal PersonelAdi As String, ByVal MakineNo As String, ByVal MakineAdi As String, ByVal Vardiya As String, ByVal SiparisDetayID As String, ByVal CariHesap As String) As Boolean
            ' The seven trailing strings (PersonelNo through CariHesap) all have the same type.
            ' Their order in this array is the only thing that ties each value to its element
            ' name.
            Dim results() As Object = Me.Invoke("pda_UrunLotAcVeKaydetUretim", New Object() {stokkodu, firmano, terminal, kullanici, anamiktar, birimmiktari, sktdate, yerlestirilecektendus, lotno, UretimTarihi, Partino, PersonelNo, PersonelAdi, MakineNo, MakineAdi, Vardiya, SiparisDetayID, CariHesap})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Twenty parameters: the eighteen operation values, then callback and asyncState. Only the
        ''' first eighteen go into the request body.
        ''' </summary>
        Public Function Beginpda_UrunLotAcVeKaydetUretim(ByVal stokkodu As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal sktdate As Date, ByVal yerlestirilecektendus As Boolean, ByVal lotno As String, ByVal UretimTarihi As Date, ByVal Partino As String, ByVal PersonelNo As String, ByVal PersonelAdi As String, ByVal MakineNo As String, ByVal MakineAdi As String, ByVal Vardiya As String, ByVal SiparisDetayID As String, ByVal CariHesap As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLotAcVeKaydetUretim", New Object() {stokkodu, firmano, terminal, kullanici, anamiktar, birimmiktari, sktdate, yerlestirilecektendus, lotno, UretimTarihi, Partino, PersonelNo, PersonelAdi, MakineNo, MakineAdi, Vardiya, SiparisDetayID, CariHesap}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunLotAcVeKaydetUretim(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends four values. Traced: LotUrunYeriId=12, anamiktar=2.5, birimmiktari=10 and
        ''' ekaciklama="x" arrive as four child elements in that order under one
        ''' pda_UrunLotaMiktarEkleme element. The Boolean reply is read from index 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLotaMiktarEkleme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLotaMiktarEkleme(ByVal LotUrunYeriId As Integer, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal ekaciklama As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_UrunLotaMiktarEkleme", New Object() {LotUrunYeriId, anamiktar, birimmiktari, ekaciklama})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_UrunLotaMiktarEkleme(ByVal LotUrunYeriId As Integer, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal ekaciklama As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLotaMiktarEkleme", New Object() {LotUrunYeriId, anamiktar, birimmiktari, ekaciklama}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunLotaMiktarEkleme(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends seven values of four types. The first three keep the same positions as in
        ''' pda_UrunLotaMiktarEkleme, but ekaciklama moves from the fourth slot to the sixth. An
        ''' argument list written for that method cannot be reused here. LotUrunYeriId and fistur
        ''' are both Integers, at index 0 and index 4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLottanMiktarCikar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLottanMiktarCikar(ByVal LotUrunYeriId As Integer, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal cikisreferans As String, ByVal fistur As Integer, ByVal ekaciklama As String, ByVal asillotmiktaridegissin As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("pda_UrunLottanMiktarCikar", New Object() {LotUrunYeriId, anamiktar, birimmiktari, cikisreferans, fistur, ekaciklama, asillotmiktaridegissin})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The seven-value array here must match the blocking method's order. The trailing Boolean
        ''' asillotmiktaridegissin sits just before callback.
        ''' </summary>
        Public Function Beginpda_UrunLottanMiktarCikar(ByVal LotUrunYeriId As Integer, ByVal anamiktar As Double, ByVal birimmiktari As Double, ByVal cikisreferans As String, ByVal fistur As Integer, ByVal ekaciklama As String, ByVal asillotmiktaridegissin As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLottanMiktarCikar", New Object() {LotUrunYeriId, anamiktar, birimmiktari, cikisreferans, fistur, ekaciklama, asillotmiktaridegissin}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunLottanMiktarCikar(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends five values. Unlike the neighbouring lot operations, it has a single Double,
        ''' miktar, instead of the anamiktar/birimmiktari pair. The Boolean yerlestirmemiseal is
        ''' second, and urunkodu and lotno are adjacent strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunLotIptalEt", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunLotIptalEt(ByVal LotUrunYeriId As Integer, ByVal yerlestirmemiseal As Boolean, ByVal miktar As Double, ByVal urunkodu As String, ByVal lotno As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_UrunLotIptalEt", New Object() {LotUrunYeriId, yerlestirmemiseal, miktar, urunkodu, lotno})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_UrunLotIptalEt(ByVal LotUrunYeriId As Integer, ByVal yerlestirmemiseal As Boolean, ByVal miktar As Double, ByVal urunkodu As String, ByVal lotno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunLotIptalEt", New Object() {LotUrunYeriId, yerlestirmemiseal, miktar, urunkodu, lotno}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until Beginpda_UrunLotIptalEt's call completes if it has not yet done so, and
        ''' rethrows any failure from it.
        ''' </summary>
        Public Function Endpda_UrunLotIptalEt(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends three strings followed by the Boolean Logo. barkodadet and barkodkoli are adjacent
        ''' strings, so swapping them at a call site compiles. The service would then receive each
        ''' value under the other's element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_OnlineBarkodGuncelleme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_OnlineBarkodGuncelleme(ByVal barkodadet As String, ByVal barkodkoli As String, ByVal Urunkodu As String, ByVal Logo As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("pda_OnlineBarkodGuncelleme", New Object() {barkodadet, barkodkoli, Urunkodu, Logo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_OnlineBarkodGuncelleme(ByVal barkodadet As String, ByVal barkodkoli As String, ByVal Urunkodu As String, ByVal Logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_OnlineBarkodGuncelleme", New Object() {barkodadet, barkodkoli, Urunkodu, Logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_OnlineBarkodGuncelleme(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns String, not Boolean. CType leaves a missing value as Nothing rather than
        ''' throwing, so callers need a Nothing check. The ten values include LogoKuladi and
        ''' LogoKullsifre, which go in the SOAP body as ordinary elements like every other argument.
        ''' fisturu and ambar are adjacent Integers, and ambar2 is the last element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MalzemeFisiKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MalzemeFisiKaydet(ByVal LogoKuladi As String, ByVal LogoKullsifre As String, ByVal Firmano As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal donemno As String, ByVal ambar2 As Integer) As String
            ' Order is three strings, the DataTable satirlar, gelenaciklama, the Integers fisturu
            ' and ambar, then terminal, donemno and ambar2. donemno is ninth here, while the next
            ' two operations send it second.
            Dim results() As Object = Me.Invoke("MalzemeFisiKaydet", New Object() {LogoKuladi, LogoKullsifre, Firmano, satirlar, gelenaciklama, fisturu, ambar, terminal, donemno, ambar2})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginMalzemeFisiKaydet(ByVal LogoKuladi As String, ByVal LogoKullsifre As String, ByVal Firmano As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal donemno As String, ByVal ambar2 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MalzemeFisiKaydet", New Object() {LogoKuladi, LogoKullsifre, Firmano, satirlar, gelenaciklama, fisturu, ambar, terminal, donemno, ambar2}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads index 0 as a String. If the service returned no value, the caller gets Nothing
        ''' rather than an empty string.
        ''' </summary>
        Public Function EndMalzemeFisiKaydet(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends nine values beginning with Firmano and donemno, then the DataTable. The middle
        ''' section (gelenaciklama, fisturu, ambar, terminal, ambar2) follows the same sequence as
        ''' ToptanSatisIadeKaydet, and BelgeNo is appended last. The String result is cast without
        ''' conversion checks beyond CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/MalAlimIrsaliyesiKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MalAlimIrsaliyesiKaydet(ByVal Firmano As String, ByVal donemno As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal ambar2 As Integer, ByVal BelgeNo As String) As String
            Dim results() As Object = Me.Invoke("MalAlimIrsaliyesiKaydet", New Object() {Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, terminal, ambar2, BelgeNo})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Carries the same nine values as the blocking method, with callback and asyncState
        ''' appended. BelgeNo stays in the ninth slot.
        ''' </summary>
        Public Function BeginMalAlimIrsaliyesiKaydet(ByVal Firmano As String, ByVal donemno As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal ambar2 As Integer, ByVal BelgeNo As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MalAlimIrsaliyesiKaydet", New Object() {Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, terminal, ambar2, BelgeNo}, callback, asyncState)
        End Function
        
        Public Function EndMalAlimIrsaliyesiKaydet(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends the same first eight values, in the same order and with the same types, as
        ''' MalAlimIrsaliyesiKaydet, without BelgeNo. Arrays built for that call cannot be passed
        ''' here unchanged, because the extra ninth value would not match this method's eight
        ''' parameters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/ToptanSatisIadeKaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ToptanSatisIadeKaydet(ByVal Firmano As String, ByVal donemno As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal ambar2 As Integer) As String
            Dim results() As Object = Me.Invoke("ToptanSatisIadeKaydet", New Object() {Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, terminal, ambar2})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginToptanSatisIadeKaydet(ByVal Firmano As String, ByVal donemno As String, ByVal satirlar As System.Data.DataTable, ByVal gelenaciklama As String, ByVal fisturu As Integer, ByVal ambar As Integer, ByVal terminal As String, ByVal ambar2 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ToptanSatisIadeKaydet", New Object() {Firmano, donemno, satirlar, gelenaciklama, fisturu, ambar, terminal, ambar2}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts index 0 to String. A fault raised during the asynchronous call surfaces here as
        ''' an exception, not as a returned message.
        ''' </summary>
        Public Function EndToptanSatisIadeKaydet(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends five strings and returns a DataTable. CType keeps Nothing as Nothing, so callers
        ''' check the result before reading Rows. fislogref and fislog are separate string elements,
        ''' second and fifth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/OnlineAracaYuklemeFisDetayiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OnlineAracaYuklemeFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal donemno As String, ByVal fislog As String) As System.Data.DataTable
            ' The table comes from deserializing the response. Its columns are whatever schema the
            ' service wrote alongside the rows.
            Dim results() As Object = Me.Invoke("OnlineAracaYuklemeFisDetayiGetir", New Object() {fisturu, fislogref, firmano, donemno, fislog})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginOnlineAracaYuklemeFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal donemno As String, ByVal fislog As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OnlineAracaYuklemeFisDetayiGetir", New Object() {fisturu, fislogref, firmano, donemno, fislog}, callback, asyncState)
        End Function
        
        Public Function EndOnlineAracaYuklemeFisDetayiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends seven values: the DataTable first, five strings, then the Boolean logo. fislogref
        ''' is second and terminal third, as in pda_Palet_SayimAl's first three slots but with a
        ''' different second element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Online_AracaYuklemeBilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Online_AracaYuklemeBilgi_al(ByVal tablo As System.Data.DataTable, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal logo As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("Online_AracaYuklemeBilgi_al", New Object() {tablo, fislogref, terminal, kullanici, firma_no, donemno, logo})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The DataTable is serialized when the request is written, so it is the table's state at
        ''' that point, not at callback time, that the service sees.
        ''' </summary>
        Public Function BeginOnline_AracaYuklemeBilgi_al(ByVal tablo As System.Data.DataTable, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Online_AracaYuklemeBilgi_al", New Object() {tablo, fislogref, terminal, kullanici, firma_no, donemno, logo}, callback, asyncState)
        End Function
        
        Public Function EndOnline_AracaYuklemeBilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a single string whose element name is device_id, underscore included, and returns
        ''' a DataTable. A Nothing reply stays Nothing after CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_kullanici_paremetre_getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_kullanici_paremetre_getir(ByVal device_id As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_kullanici_paremetre_getir", New Object() {device_id})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_kullanici_paremetre_getir(ByVal device_id As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_kullanici_paremetre_getir", New Object() {device_id}, callback, asyncState)
        End Function
        
        Public Function Endpda_kullanici_paremetre_getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends no arguments. New Object(-1) {} declares an upper bound of −1, which gives zero
        ''' elements, so the request body is an empty wrapper element. The reply is read as a
        ''' String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_yeni_versiyon_oku", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_yeni_versiyon_oku() As String
            Dim results() As Object = Me.Invoke("pda_yeni_versiyon_oku", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function Beginpda_yeni_versiyon_oku(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same zero-length array as the blocking form, so the request sent
            ' asynchronously is identical.
            Return Me.BeginInvoke("pda_yeni_versiyon_oku", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endpda_yeni_versiyon_oku(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The second attribute, SoapHeaderAttribute("logindurumValue"), makes the protocol read
        ''' the logindurumValue property at call time and write it into the SOAP Header. A caller
        ''' sets that property before calling. The attribute leaves the direction at its default,
        ''' In, so the header is only sent. A header in the response is not copied back into the
        ''' property.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/serino_oku", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped),  _
         System.Web.Services.Protocols.SoapHeaderAttribute("logindurumValue")>  _
        Public Function serino_oku() As String
            ' No body arguments, only the header, which the base class adds from the attribute
            ' above. The String reply is read from index 0.
            Dim results() As Object = Me.Invoke("serino_oku", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' No SoapHeaderAttribute appears here. The header still travels because BeginInvoke uses
        ''' serino_oku's metadata, which includes it.
        ''' </summary>
        Public Function Beginserino_oku(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("serino_oku", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endserino_oku(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends no arguments. Unlike serino_oku, its attribute has no SoapHeaderAttribute, so
        ''' logindurumValue is not sent even when set. The String result is cast with CType, so a
        ''' missing reply becomes Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/OturumAc", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OturumAc() As String
            Dim results() As Object = Me.Invoke("OturumAc", New Object(-1) {})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginOturumAc(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OturumAc", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndOturumAc(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends firmano and the Boolean bos and returns a DataTable. The Boolean goes as an
        ''' xs:boolean element, true or false.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_kategori_Liste_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_kategori_Liste_Getir(ByVal firmano As String, ByVal bos As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_kategori_Liste_Getir", New Object() {firmano, bos})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_kategori_Liste_Getir(ByVal firmano As String, ByVal bos As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_kategori_Liste_Getir", New Object() {firmano, bos}, callback, asyncState)
        End Function
        
        Public Function Endpda_kategori_Liste_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends nine strings of one type. ambar1kod through ambar5kod follow malkodbas and
        ''' malkodbit, and only the array order pins each value to its element. Passing four
        ''' warehouse codes still means filling all five slots.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Urun_Liste_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Urun_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal malkodbas As String, ByVal malkodbit As String, ByVal ambar1kod As String, ByVal ambar2kod As String, ByVal ambar3kod As String, ByVal ambar4kod As String, ByVal ambar5kod As String) As System.Data.DataTable
            ' Index 0 holds firma and index 8 holds ambar5kod. The Begin form repeats this exact
            ' list.
            Dim results() As Object = Me.Invoke("pda_Urun_Liste_Getir", New Object() {firma, donemno, malkodbas, malkodbit, ambar1kod, ambar2kod, ambar3kod, ambar4kod, ambar5kod})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_Urun_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal malkodbas As String, ByVal malkodbit As String, ByVal ambar1kod As String, ByVal ambar2kod As String, ByVal ambar3kod As String, ByVal ambar4kod As String, ByVal ambar5kod As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Urun_Liste_Getir", New Object() {firma, donemno, malkodbas, malkodbit, ambar1kod, ambar2kod, ambar3kod, ambar4kod, ambar5kod}, callback, asyncState)
        End Function
        
        Public Function Endpda_Urun_Liste_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends seventeen values. The indices run firma 0, donemno 1, malkodbas 2, malkodbit 3,
        ''' kategoriadi 4, ambar1kod through ambar5kod at 5 to 9, and Logo at 10. depo1bilgisial
        ''' through depo5bilgisial sit at 11 to 15, and kullanimdisigetir is at 16. For example,
        ''' depo3bilgisial=True means index 13 holds True.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Urun_Liste_Getir_kategroiye_gore", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Urun_Liste_Getir_kategroiye_gore(ByVal firma As String, ByVal donemno As String, ByVal malkodbas As String, ByVal malkodbit As String, ByVal kategoriadi As String, ByVal ambar1kod As String, ByVal ambar2kod As String, ByVal ambar3kod As String, ByVal ambar4kod As String, ByVal ambar5kod As String, ByVal Logo As Boolean, ByVal depo1bilgisial As Boolean, ByVal depo2bilgisial As Boolean, ByVal depo3bilgisial As Boolean, ByVal depo4bilgisial As Boolean, ByVal depo5bilgisial As Boolean, ByVal kullanimdisigetir As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_Urun_Liste_Getir_kategroiye_gore", New Object() {firma, donemno, malkodbas, malkodbit, kategoriadi, ambar1kod, ambar2kod, ambar3kod, ambar4kod, ambar5kod, Logo, depo1bilgisial, depo2bilgisial, depo3bilgisial, depo4bilgisial, depo5bilgisial, kullanimdisigetir})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Nineteen parameters, the seventeen above plus callback and asyncState. The six trailing
        ''' Booleans are easy to misorder here because they share a type.
        ''' </summary>
        Public Function Beginpda_Urun_Liste_Getir_kategroiye_gore(ByVal firma As String, ByVal donemno As String, ByVal malkodbas As String, ByVal malkodbit As String, ByVal kategoriadi As String, ByVal ambar1kod As String, ByVal ambar2kod As String, ByVal ambar3kod As String, ByVal ambar4kod As String, ByVal ambar5kod As String, ByVal Logo As Boolean, ByVal depo1bilgisial As Boolean, ByVal depo2bilgisial As Boolean, ByVal depo3bilgisial As Boolean, ByVal depo4bilgisial As Boolean, ByVal depo5bilgisial As Boolean, ByVal kullanimdisigetir As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Urun_Liste_Getir_kategroiye_gore", New Object() {firma, donemno, malkodbas, malkodbit, kategoriadi, ambar1kod, ambar2kod, ambar3kod, ambar4kod, ambar5kod, Logo, depo1bilgisial, depo2bilgisial, depo3bilgisial, depo4bilgisial, depo5bilgisial, kullanimdisigetir}, callback, asyncState)
        End Function
        
        Public Function Endpda_Urun_Liste_Getir_kategroiye_gore(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends five values. Unlike pda_Urun_Liste_Getir, it sends only ambar1kod, followed by the
        ''' Boolean bos. urunkodu in third place identifies one item rather than a code range.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Urun_StokBilgisi_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Urun_StokBilgisi_Getir(ByVal firma As String, ByVal donemno As String, ByVal urunkodu As String, ByVal ambar1kod As String, ByVal bos As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_Urun_StokBilgisi_Getir", New Object() {firma, donemno, urunkodu, ambar1kod, bos})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_Urun_StokBilgisi_Getir(ByVal firma As String, ByVal donemno As String, ByVal urunkodu As String, ByVal ambar1kod As String, ByVal bos As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Urun_StokBilgisi_Getir", New Object() {firma, donemno, urunkodu, ambar1kod, bos}, callback, asyncState)
        End Function
        
        Public Function Endpda_Urun_StokBilgisi_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends one string, firma, and returns a DataTable. It is a separate operation from the
        ''' no-argument pda_ambar_listesi_getir, with its own SOAPAction and wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_ambar_listesi_getiryenivers", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_ambar_listesi_getiryenivers(ByVal firma As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_ambar_listesi_getiryenivers", New Object() {firma})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_ambar_listesi_getiryenivers(ByVal firma As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_ambar_listesi_getiryenivers", New Object() {firma}, callback, asyncState)
        End Function
        
        Public Function Endpda_ambar_listesi_getiryenivers(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and sends an empty wrapper. The DataTable result stays Nothing if the
        ''' response carried none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_ambar_listesi_getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_ambar_listesi_getir() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_ambar_listesi_getir", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_ambar_listesi_getir(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_ambar_listesi_getir", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endpda_ambar_listesi_getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Returns Double, which no other operation here does. CType maps Nothing to 0, so a
        ''' missing reply reads as 0. Traced: if results(0) holds a boxed 12.5, the method returns
        ''' 12.5. kac_gunluksiparis is an Integer between two strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_alim_bekleyen_siparis_anabrmmiktar_getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_alim_bekleyen_siparis_anabrmmiktar_getir(ByVal firmano As String, ByVal donemno As String, ByVal kac_gunluksiparis As Integer, ByVal urunkodu As String, ByVal logo As Boolean) As Double
            Dim results() As Object = Me.Invoke("pda_alim_bekleyen_siparis_anabrmmiktar_getir", New Object() {firmano, donemno, kac_gunluksiparis, urunkodu, logo})
            Return CType(results(0),Double)
        End Function
        
        Public Function Beginpda_alim_bekleyen_siparis_anabrmmiktar_getir(ByVal firmano As String, ByVal donemno As String, ByVal kac_gunluksiparis As Integer, ByVal urunkodu As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_alim_bekleyen_siparis_anabrmmiktar_getir", New Object() {firmano, donemno, kac_gunluksiparis, urunkodu, logo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts index 0 to Double in the same way, yielding 0 when the result is Nothing.
        ''' </summary>
        Public Function Endpda_alim_bekleyen_siparis_anabrmmiktar_getir(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Sends three strings: firma, donemno and kisitno. The DataTable reply is cast without
        ''' checking its columns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_SatisFatura_Liste_Getir_sevkdonenicin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_SatisFatura_Liste_Getir_sevkdonenicin(ByVal firma As String, ByVal donemno As String, ByVal kisitno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_SatisFatura_Liste_Getir_sevkdonenicin", New Object() {firma, donemno, kisitno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_SatisFatura_Liste_Getir_sevkdonenicin(ByVal firma As String, ByVal donemno As String, ByVal kisitno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_SatisFatura_Liste_Getir_sevkdonenicin", New Object() {firma, donemno, kisitno}, callback, asyncState)
        End Function
        
        Public Function Endpda_SatisFatura_Liste_Getir_sevkdonenicin(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three strings and the Boolean tigerenterprese, whose element name is spelled
        ''' exactly as the parameter. faturalogicalref is a string, not an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_SatisFatura_Detay_Getir_sevkdonenicin", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_SatisFatura_Detay_Getir_sevkdonenicin(ByVal firma As String, ByVal donemno As String, ByVal faturalogicalref As String, ByVal tigerenterprese As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_SatisFatura_Detay_Getir_sevkdonenicin", New Object() {firma, donemno, faturalogicalref, tigerenterprese})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_SatisFatura_Detay_Getir_sevkdonenicin(ByVal firma As String, ByVal donemno As String, ByVal faturalogicalref As String, ByVal tigerenterprese As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_SatisFatura_Detay_Getir_sevkdonenicin", New Object() {firma, donemno, faturalogicalref, tigerenterprese}, callback, asyncState)
        End Function
        
        Public Function Endpda_SatisFatura_Detay_Getir_sevkdonenicin(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same three-string signature (firma, donemno, kullaniciadi) as
        ''' pda_YuklemeKontrolFis_Liste_Getir. Only the operation name separates them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeFis_Liste_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeFis_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_YuklemeFis_Liste_Getir", New Object() {firma, donemno, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_YuklemeFis_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeFis_Liste_Getir", New Object() {firma, donemno, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeFis_Liste_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends fisturu, fislogref, firmano and the Boolean logo. The Lotlu variant has the
        ''' identical signature and array, so the operation string alone decides which one the
        ''' service runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_ToplamaFisDetayiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_ToplamaFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal logo As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_ToplamaFisDetayiGetir", New Object() {fisturu, fislogref, firmano, logo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_ToplamaFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_ToplamaFisDetayiGetir", New Object() {fisturu, fislogref, firmano, logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_ToplamaFisDetayiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three strings: fisturu, fislogref and firmano. The Toplanmayanlar and Kontrol
        ''' detail operations take exactly the same list, so a call site can switch between them by
        ''' method name alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracaYuklemeFisDetayiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracaYuklemeFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracaYuklemeFisDetayiGetir", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracaYuklemeFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracaYuklemeFisDetayiGetir", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracaYuklemeFisDetayiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same three strings as pda_AracaYuklemeFisDetayiGetir. The wrapper element and SOAPAction
        ''' carry the longer operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracaYuklemeFisDetayiGetirToplanmayanlar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracaYuklemeFisDetayiGetirToplanmayanlar(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracaYuklemeFisDetayiGetirToplanmayanlar", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracaYuklemeFisDetayiGetirToplanmayanlar(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracaYuklemeFisDetayiGetirToplanmayanlar", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracaYuklemeFisDetayiGetirToplanmayanlar(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Again fisturu, fislogref and firmano, in that order, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracaYuklemeKontrolFisDetayiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracaYuklemeKontrolFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracaYuklemeKontrolFisDetayiGetir", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracaYuklemeKontrolFisDetayiGetir(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracaYuklemeKontrolFisDetayiGetir", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracaYuklemeKontrolFisDetayiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Signature identical to pda_ToplamaFisDetayiGetir, including the trailing Boolean logo.
        ''' Only the name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_ToplamaFisDetayiGetirLotlu", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_ToplamaFisDetayiGetirLotlu(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal logo As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_ToplamaFisDetayiGetirLotlu", New Object() {fisturu, fislogref, firmano, logo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_ToplamaFisDetayiGetirLotlu(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_ToplamaFisDetayiGetirLotlu", New Object() {fisturu, fislogref, firmano, logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_ToplamaFisDetayiGetirLotlu(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends four values in an order unlike most operations here: ambarlar first, stokkodu
        ''' second, the Boolean logo third and firmano last. ambarlar is a single string element
        ''' even if it carries several warehouse codes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_GuncelStokSorgulama", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_GuncelStokSorgulama(ByVal ambarlar As String, ByVal stokkodu As String, ByVal logo As Boolean, ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_GuncelStokSorgulama", New Object() {ambarlar, stokkodu, logo, firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_GuncelStokSorgulama(ByVal ambarlar As String, ByVal stokkodu As String, ByVal logo As Boolean, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_GuncelStokSorgulama", New Object() {ambarlar, stokkodu, logo, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_GuncelStokSorgulama(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends six values with the Boolean toplamadurum at index 2. bolge, yuklemeemirid and
        ''' kullaniciadi are trailing strings that differ only by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_ToplamaFisListeGetirYeni", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_ToplamaFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal toplamadurum As Boolean, ByVal bolge As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_ToplamaFisListeGetirYeni", New Object() {firma, donemno, toplamadurum, bolge, yuklemeemirid, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_ToplamaFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal toplamadurum As Boolean, ByVal bolge As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_ToplamaFisListeGetirYeni", New Object() {firma, donemno, toplamadurum, bolge, yuklemeemirid, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_ToplamaFisListeGetirYeni(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same three strings as pda_YuklemeFis_Liste_Getir, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeKontrolFis_Liste_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeKontrolFis_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_YuklemeKontrolFis_Liste_Getir", New Object() {firma, donemno, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_YuklemeKontrolFis_Liste_Getir(ByVal firma As String, ByVal donemno As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeKontrolFis_Liste_Getir", New Object() {firma, donemno, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeKontrolFis_Liste_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends nine values, including the Integer yuklemeno at index 4. The Yeni variant drops
        ''' it, so bolge moves from index 5 to index 4 and every later value shifts by one. Arrays
        ''' cannot be shared between the two.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracYuklemeFisListeGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracYuklemeFisListeGetir(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal yuklemeno As Integer, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracYuklemeFisListeGetir", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, yuklemeno, bolge, sofor, yuklemeemirid, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracYuklemeFisListeGetir(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal yuklemeno As Integer, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracYuklemeFisListeGetir", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, yuklemeno, bolge, sofor, yuklemeemirid, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracYuklemeFisListeGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends eight values: firma, donemno, the Boolean AracaYuklemeDurum, then five strings.
        ''' The control-list variant takes the same types but names the Boolean KontrolDurum, so its
        ''' XML differs in that one element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracYuklemeFisListeGetirYeni", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracYuklemeFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracYuklemeFisListeGetirYeni", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, bolge, sofor, yuklemeemirid, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracYuklemeFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracYuklemeFisListeGetirYeni", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, bolge, sofor, yuklemeemirid, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracYuklemeFisListeGetirYeni(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same layout as pda_AracYuklemeFisListeGetirYeni. The third element is KontrolDurum, not
        ''' AracaYuklemeDurum.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracYuklemeKontrolFisListeGetirYeni", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracYuklemeKontrolFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal KontrolDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracYuklemeKontrolFisListeGetirYeni", New Object() {firma, donemno, KontrolDurum, arackodu, bolge, sofor, yuklemeemirid, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracYuklemeKontrolFisListeGetirYeni(ByVal firma As String, ByVal donemno As String, ByVal KontrolDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracYuklemeKontrolFisListeGetirYeni", New Object() {firma, donemno, KontrolDurum, arackodu, bolge, sofor, yuklemeemirid, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracYuklemeKontrolFisListeGetirYeni(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends four strings: firma, donemno, faturano and yuklemeemirid. The reply is a
        ''' DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracYuklemeFisListeGetirBagimsizSatisFatura", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracYuklemeFisListeGetirBagimsizSatisFatura(ByVal firma As String, ByVal donemno As String, ByVal faturano As String, ByVal yuklemeemirid As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracYuklemeFisListeGetirBagimsizSatisFatura", New Object() {firma, donemno, faturano, yuklemeemirid})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracYuklemeFisListeGetirBagimsizSatisFatura(ByVal firma As String, ByVal donemno As String, ByVal faturano As String, ByVal yuklemeemirid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracYuklemeFisListeGetirBagimsizSatisFatura", New Object() {firma, donemno, faturano, yuklemeemirid}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracYuklemeFisListeGetirBagimsizSatisFatura(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three strings. The third element is named yuklemeemirno, while several list
        ''' operations above name the similar value yuklemeemirid, so the element names differ even
        ''' when the same value is passed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_SevkEdilecekFisListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_SevkEdilecekFisListesiGetir(ByVal firma As String, ByVal donemno As String, ByVal yuklemeemirno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_SevkEdilecekFisListesiGetir", New Object() {firma, donemno, yuklemeemirno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_SevkEdilecekFisListesiGetir(ByVal firma As String, ByVal donemno As String, ByVal yuklemeemirno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_SevkEdilecekFisListesiGetir", New Object() {firma, donemno, yuklemeemirno}, callback, asyncState)
        End Function
        
        Public Function Endpda_SevkEdilecekFisListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends four strings and returns Boolean. pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak has
        ''' the identical signature and array, so only the operation name chooses between them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Yuklemeyi_TopluKontrolIslemiYapilacak", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Yuklemeyi_TopluKontrolIslemiYapilacak(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal yuklemeemirno As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_Yuklemeyi_TopluKontrolIslemiYapilacak", New Object() {fisturu, fislogref, firmano, yuklemeemirno})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_Yuklemeyi_TopluKontrolIslemiYapilacak(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal yuklemeemirno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Yuklemeyi_TopluKontrolIslemiYapilacak", New Object() {fisturu, fislogref, firmano, yuklemeemirno}, callback, asyncState)
        End Function
        
        Public Function Endpda_Yuklemeyi_TopluKontrolIslemiYapilacak(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same four strings as the preceding operation. A False here also covers a missing result,
        ''' through CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal yuklemeemirno As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak", New Object() {fisturu, fislogref, firmano, yuklemeemirno})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_Yuklemeyi_TopluKontrolIslemiYapilMayacak(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal yuklemeemirno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Yuklemeyi_TopluKontrolIslemiYapilMayacak", New Object() {fisturu, fislogref, firmano, yuklemeemirno}, callback, asyncState)
        End Function
        
        Public Function Endpda_Yuklemeyi_TopluKontrolIslemiYapilMayacak(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the same first seven values as pda_AracYuklemeFisListeGetirYeni, in the same
        ''' order, without kullaniciadi.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracYuklemeFisListeGetirTopluYukleme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracYuklemeFisListeGetirTopluYukleme(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracYuklemeFisListeGetirTopluYukleme", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, bolge, sofor, yuklemeemirid})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracYuklemeFisListeGetirTopluYukleme(ByVal firma As String, ByVal donemno As String, ByVal AracaYuklemeDurum As Boolean, ByVal arackodu As String, ByVal bolge As String, ByVal sofor As String, ByVal yuklemeemirid As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracYuklemeFisListeGetirTopluYukleme", New Object() {firma, donemno, AracaYuklemeDurum, arackodu, bolge, sofor, yuklemeemirid}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracYuklemeFisListeGetirTopluYukleme(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three strings, the second named YuklemeEmirNo. Because XML element names are
        ''' case-sensitive, this is a different element from the lowercase yuklemeemirno used
        ''' elsewhere.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracaYuklemeFisDetayiGetirTopluYukleme", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracaYuklemeFisDetayiGetirTopluYukleme(ByVal fisturu As String, ByVal YuklemeEmirNo As String, ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracaYuklemeFisDetayiGetirTopluYukleme", New Object() {fisturu, YuklemeEmirNo, firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracaYuklemeFisDetayiGetirTopluYukleme(ByVal fisturu As String, ByVal YuklemeEmirNo As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracaYuklemeFisDetayiGetirTopluYukleme", New Object() {fisturu, YuklemeEmirNo, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracaYuklemeFisDetayiGetirTopluYukleme(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends one string, firmano. The sofor, bolge and session list operations further down
        ''' share this single-parameter shape, so only the operation string distinguishes them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AracListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AracListesiGetir(ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AracListesiGetir", New Object() {firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AracListesiGetir(ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AracListesiGetir", New Object() {firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_AracListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends one string and reads one string back. pda_YuklemeEmirSoforugetir has the identical
        ''' shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeEmirAracigetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeEmirAracigetir(ByVal yuklemeemirno As String) As String
            Dim results() As Object = Me.Invoke("pda_YuklemeEmirAracigetir", New Object() {yuklemeemirno})
            Return CType(results(0),String)
        End Function
        
        Public Function Beginpda_YuklemeEmirAracigetir(ByVal yuklemeemirno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeEmirAracigetir", New Object() {yuklemeemirno}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeEmirAracigetir(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same single-string input and output as pda_YuklemeEmirAracigetir. A Nothing reply stays
        ''' Nothing after CType.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeEmirSoforugetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeEmirSoforugetir(ByVal yuklemeemirno As String) As String
            Dim results() As Object = Me.Invoke("pda_YuklemeEmirSoforugetir", New Object() {yuklemeemirno})
            Return CType(results(0),String)
        End Function
        
        Public Function Beginpda_YuklemeEmirSoforugetir(ByVal yuklemeemirno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeEmirSoforugetir", New Object() {yuklemeemirno}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeEmirSoforugetir(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single firmano element, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_SoforListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_SoforListesiGetir(ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_SoforListesiGetir", New Object() {firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_SoforListesiGetir(ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_SoforListesiGetir", New Object() {firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_SoforListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Single firmano element, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeOturumListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeOturumListesiGetir(ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_YuklemeOturumListesiGetir", New Object() {firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_YuklemeOturumListesiGetir(ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeOturumListesiGetir", New Object() {firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeOturumListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Single firmano element, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_BolgeListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_BolgeListesiGetir(ByVal firmano As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_BolgeListesiGetir", New Object() {firmano})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_BolgeListesiGetir(ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_BolgeListesiGetir", New Object() {firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_BolgeListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns Integer. CType maps Nothing to 0, so an absent value
        ''' reads as 0. A boxed 2 at index 0 returns 2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeSekliGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeSekliGetir() As Integer
            Dim results() As Object = Me.Invoke("pda_YuklemeSekliGetir", New Object(-1) {})
            Return CType(results(0),Integer)
        End Function
        
        Public Function Beginpda_YuklemeSekliGetir(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeSekliGetir", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts index 0 to Integer, with 0 when the result is Nothing.
        ''' </summary>
        Public Function Endpda_YuklemeSekliGetir(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends two strings, firmano and kullaniciadi, and returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeEmirListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeEmirListesiGetir(ByVal firmano As String, ByVal kullaniciadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_YuklemeEmirListesiGetir", New Object() {firmano, kullaniciadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_YuklemeEmirListesiGetir(ByVal firmano As String, ByVal kullaniciadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeEmirListesiGetir", New Object() {firmano, kullaniciadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeEmirListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends the Integer gun first, then the string kuladi. The Integer goes as an xs:int
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Siparis_Onayislemi_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Siparis_Onayislemi_Getir(ByVal gun As Integer, ByVal kuladi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_Siparis_Onayislemi_Getir", New Object() {gun, kuladi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_Siparis_Onayislemi_Getir(ByVal gun As Integer, ByVal kuladi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Siparis_Onayislemi_Getir", New Object() {gun, kuladi}, callback, asyncState)
        End Function
        
        Public Function Endpda_Siparis_Onayislemi_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends five values. The Integer kacgünekadargerisi has a non-ASCII letter in its name,
        ''' which is legal in an XML element name and is sent exactly as spelled. Renaming it to
        ''' plain ASCII would change the element the service reads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Verilen_Siparis_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Verilen_Siparis_Getir(ByVal firma As String, ByVal donemno As String, ByVal kategoriad As String, ByVal kacgünekadargerisi As Integer, ByVal Logo As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_Verilen_Siparis_Getir", New Object() {firma, donemno, kategoriad, kacgünekadargerisi, Logo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_Verilen_Siparis_Getir(ByVal firma As String, ByVal donemno As String, ByVal kategoriad As String, ByVal kacgünekadargerisi As Integer, ByVal Logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Verilen_Siparis_Getir", New Object() {firma, donemno, kategoriad, kacgünekadargerisi, Logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_Verilen_Siparis_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three strings, the last named aranankelime, and returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_CariHesapBilgiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_CariHesapBilgiGetir(ByVal firma As String, ByVal donemno As String, ByVal aranankelime As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_CariHesapBilgiGetir", New Object() {firma, donemno, aranankelime})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_CariHesapBilgiGetir(ByVal firma As String, ByVal donemno As String, ByVal aranankelime As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_CariHesapBilgiGetir", New Object() {firma, donemno, aranankelime}, callback, asyncState)
        End Function
        
        Public Function Endpda_CariHesapBilgiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns a DataTable. The body is an empty wrapper element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_BorcfislisteGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_BorcfislisteGetir() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_BorcfislisteGetir", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_BorcfislisteGetir(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_BorcfislisteGetir", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endpda_BorcfislisteGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends the single string takipkod. The same element name leads the two sevkiyat
        ''' operations near the end of the class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_BorcfisdetayGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_BorcfisdetayGetir(ByVal takipkod As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_BorcfisdetayGetir", New Object() {takipkod})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_BorcfisdetayGetir(ByVal takipkod As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_BorcfisdetayGetir", New Object() {takipkod}, callback, asyncState)
        End Function
        
        Public Function Endpda_BorcfisdetayGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Takes no arguments. Its yeniVersiyon counterpart adds a firmono string, so the two have
        ''' different operation names and request shapes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_DonemSonuSayimFisGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_DonemSonuSayimFisGetir() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_DonemSonuSayimFisGetir", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_DonemSonuSayimFisGetir(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_DonemSonuSayimFisGetir", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endpda_DonemSonuSayimFisGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends a single element named firmono, spelled exactly like the parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_DonemSonuSayimFisGetiryeniVersiyon", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_DonemSonuSayimFisGetiryeniVersiyon(ByVal firmono As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_DonemSonuSayimFisGetiryeniVersiyon", New Object() {firmono})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_DonemSonuSayimFisGetiryeniVersiyon(ByVal firmono As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_DonemSonuSayimFisGetiryeniVersiyon", New Object() {firmono}, callback, asyncState)
        End Function
        
        Public Function Endpda_DonemSonuSayimFisGetiryeniVersiyon(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_AdreslemeBolumleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_AdreslemeBolumleriGetir() As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_AdreslemeBolumleriGetir", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_AdreslemeBolumleriGetir(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_AdreslemeBolumleriGetir", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function Endpda_AdreslemeBolumleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends firmano and urunlogref and returns a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunAdreslemeBolumleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunAdreslemeBolumleriGetir(ByVal firmano As String, ByVal urunlogref As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_UrunAdreslemeBolumleriGetir", New Object() {firmano, urunlogref})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_UrunAdreslemeBolumleriGetir(ByVal firmano As String, ByVal urunlogref As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunAdreslemeBolumleriGetir", New Object() {firmano, urunlogref}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunAdreslemeBolumleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends four location strings ending in adi (bolumadi, blokadi, rafadi, katadi).
        ''' pda_UrunLotYerlestir and pda_UrunAdresKaydiAl use the bare names, so the element names
        ''' differ even though the positions match.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunAdreslemeBolumleriGetirLotaGore", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UrunAdreslemeBolumleriGetirLotaGore(ByVal bolumadi As String, ByVal blokadi As String, ByVal rafadi As String, ByVal katadi As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_UrunAdreslemeBolumleriGetirLotaGore", New Object() {bolumadi, blokadi, rafadi, katadi})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_UrunAdreslemeBolumleriGetirLotaGore(ByVal bolumadi As String, ByVal blokadi As String, ByVal rafadi As String, ByVal katadi As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunAdreslemeBolumleriGetirLotaGore", New Object() {bolumadi, blokadi, rafadi, katadi}, callback, asyncState)
        End Function
        
        Public Function Endpda_UrunAdreslemeBolumleriGetirLotaGore(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends three values with the Boolean logo in second position, unlike most operations,
        ''' where it comes last. aranan is the third element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_LotlanmamisUrunleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_LotlanmamisUrunleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_LotlanmamisUrunleriGetir", New Object() {firmano, logo, aranan})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_LotlanmamisUrunleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_LotlanmamisUrunleriGetir", New Object() {firmano, logo, aranan}, callback, asyncState)
        End Function
        
        Public Function Endpda_LotlanmamisUrunleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends firmano and reads a String. CType keeps a missing value as Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_LotNumarasiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_LotNumarasiGetir(ByVal firmano As String) As String
            Dim results() As Object = Me.Invoke("pda_LotNumarasiGetir", New Object() {firmano})
            Return CType(results(0),String)
        End Function
        
        Public Function Beginpda_LotNumarasiGetir(ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_LotNumarasiGetir", New Object() {firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_LotNumarasiGetir(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends firmano, logo, aranan, donemno and Ambarkod, in that order, and returns a
        ''' DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_GenelUrunleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_GenelUrunleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String, ByVal Ambarkod As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_GenelUrunleriGetir", New Object() {firmano, logo, aranan, donemno, Ambarkod})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_GenelUrunleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String, ByVal Ambarkod As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_GenelUrunleriGetir", New Object() {firmano, logo, aranan, donemno, Ambarkod}, callback, asyncState)
        End Function
        
        Public Function Endpda_GenelUrunleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends four values, with Booleans at index 1 (logo) and index 3 (detayliara). Swapping
        ''' them at a call site compiles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_LotListesiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_LotListesiGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal detayliara As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_LotListesiGetir", New Object() {firmano, logo, aranan, detayliara})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_LotListesiGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal detayliara As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_LotListesiGetir", New Object() {firmano, logo, aranan, detayliara}, callback, asyncState)
        End Function
        
        Public Function Endpda_LotListesiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends firmano, logo and arananUrunKodu, whose element name differs from the plain aranan
        ''' used by the neighbouring search operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_LotListesiGetirUruneGore", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_LotListesiGetirUruneGore(ByVal firmano As String, ByVal logo As Boolean, ByVal arananUrunKodu As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_LotListesiGetirUruneGore", New Object() {firmano, logo, arananUrunKodu})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_LotListesiGetirUruneGore(ByVal firmano As String, ByVal logo As Boolean, ByVal arananUrunKodu As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_LotListesiGetirUruneGore", New Object() {firmano, logo, arananUrunKodu}, callback, asyncState)
        End Function
        
        Public Function Endpda_LotListesiGetirUruneGore(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends firmano, logo, aranan and donemno. pda_PersonelleriGetir and pda_MakineleriGetir
        ''' take the identical list, so only the operation name separates the three.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UretimSiparisiGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_UretimSiparisiGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_UretimSiparisiGetir", New Object() {firmano, logo, aranan, donemno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_UretimSiparisiGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UretimSiparisiGetir", New Object() {firmano, logo, aranan, donemno}, callback, asyncState)
        End Function
        
        Public Function Endpda_UretimSiparisiGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same four values as pda_UretimSiparisiGetir, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_PersonelleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_PersonelleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_PersonelleriGetir", New Object() {firmano, logo, aranan, donemno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_PersonelleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_PersonelleriGetir", New Object() {firmano, logo, aranan, donemno}, callback, asyncState)
        End Function
        
        Public Function Endpda_PersonelleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same four values as pda_UretimSiparisiGetir, returning a DataTable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_MakineleriGetir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_MakineleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_MakineleriGetir", New Object() {firmano, logo, aranan, donemno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_MakineleriGetir(ByVal firmano As String, ByVal logo As Boolean, ByVal aranan As String, ByVal donemno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_MakineleriGetir", New Object() {firmano, logo, aranan, donemno}, callback, asyncState)
        End Function
        
        Public Function Endpda_MakineleriGetir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends firmano, donemno, trcode and logo. pda_FaturaListesi_Getir repeats these four and
        ''' appends fisno.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_MalzemeFisListesi_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_MalzemeFisListesi_Getir(ByVal firmano As String, ByVal donemno As String, ByVal trcode As String, ByVal logo As Boolean) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_MalzemeFisListesi_Getir", New Object() {firmano, donemno, trcode, logo})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_MalzemeFisListesi_Getir(ByVal firmano As String, ByVal donemno As String, ByVal trcode As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_MalzemeFisListesi_Getir", New Object() {firmano, donemno, trcode, logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_MalzemeFisListesi_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends the four values of pda_MalzemeFisListesi_Getir in the same order, followed by
        ''' fisno.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_FaturaListesi_Getir", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_FaturaListesi_Getir(ByVal firmano As String, ByVal donemno As String, ByVal trcode As String, ByVal logo As Boolean, ByVal fisno As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("pda_FaturaListesi_Getir", New Object() {firmano, donemno, trcode, logo, fisno})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function Beginpda_FaturaListesi_Getir(ByVal firmano As String, ByVal donemno As String, ByVal trcode As String, ByVal logo As Boolean, ByVal fisno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_FaturaListesi_Getir", New Object() {firmano, donemno, trcode, logo, fisno}, callback, asyncState)
        End Function
        
        Public Function Endpda_FaturaListesi_Getir(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends fisturu, fislogref and firmano and returns Boolean. The two operations after this
        ''' one have the identical signature and array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Yuklemeyi_Yuklenmedi_KonumaAl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Yuklemeyi_Yuklenmedi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_Yuklemeyi_Yuklenmedi_KonumaAl", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_Yuklemeyi_Yuklenmedi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Yuklemeyi_Yuklenmedi_KonumaAl", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_Yuklemeyi_Yuklenmedi_KonumaAl(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three strings as pda_Yuklemeyi_Yuklenmedi_KonumaAl. Only the operation name
        ''' differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeKontrolu_Yuklenmedi_KonumaAl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeKontrolu_Yuklenmedi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_YuklemeKontrolu_Yuklenmedi_KonumaAl", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_YuklemeKontrolu_Yuklenmedi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeKontrolu_Yuklenmedi_KonumaAl", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeKontrolu_Yuklenmedi_KonumaAl(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three strings again. A False result also covers a missing value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Toplamayi_Toplanmadi_KonumaAl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Toplamayi_Toplanmadi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_Toplamayi_Toplanmadi_KonumaAl", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_Toplamayi_Toplanmadi_KonumaAl(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Toplamayi_Toplanmadi_KonumaAl", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_Toplamayi_Toplanmadi_KonumaAl(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends plaka, sofor and firmano and returns a String. CType leaves a missing value as
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YeniYuklemeOturumuAc", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YeniYuklemeOturumuAc(ByVal plaka As String, ByVal sofor As String, ByVal firmano As String) As String
            Dim results() As Object = Me.Invoke("pda_YeniYuklemeOturumuAc", New Object() {plaka, sofor, firmano})
            Return CType(results(0),String)
        End Function
        
        Public Function Beginpda_YeniYuklemeOturumuAc(ByVal plaka As String, ByVal sofor As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YeniYuklemeOturumuAc", New Object() {plaka, sofor, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_YeniYuklemeOturumuAc(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends thirteen values. EmirId and Fislogref are adjacent Integers, and kg, brutkg, tutar
        ''' and hacim are four adjacent Doubles, so swapping any of them compiles. Fislogref is an
        ''' Integer here, while most other operations send fislogref as a string, so a string held
        ''' for those has to be converted before calling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YeniSevkiyatDetayiEkle", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YeniSevkiyatDetayiEkle(ByVal EmirId As Integer, ByVal Fislogref As Integer, ByVal Fisno As String, ByVal Tarih As Date, ByVal Cariad As String, ByVal kg As Double, ByVal brutkg As Double, ByVal tutar As Double, ByVal hacim As Double, ByVal plaka As String, ByVal sofor As String, ByVal firmano As String, ByVal bolgeno As String) As Boolean
            ' Index layout: EmirId 0, Fislogref 1, Fisno 2, Tarih 3, Cariad 4, the four Doubles 5
            ' to 8, then plaka, sofor, firmano and bolgeno at 9 to 12.
            Dim results() As Object = Me.Invoke("pda_YeniSevkiyatDetayiEkle", New Object() {EmirId, Fislogref, Fisno, Tarih, Cariad, kg, brutkg, tutar, hacim, plaka, sofor, firmano, bolgeno})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_YeniSevkiyatDetayiEkle(ByVal EmirId As Integer, ByVal Fislogref As Integer, ByVal Fisno As String, ByVal Tarih As Date, ByVal Cariad As String, ByVal kg As Double, ByVal brutkg As Double, ByVal tutar As Double, ByVal hacim As Double, ByVal plaka As String, ByVal sofor As String, ByVal firmano As String, ByVal bolgeno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YeniSevkiyatDetayiEkle", New Object() {EmirId, Fislogref, Fisno, Tarih, Cariad, kg, brutkg, tutar, hacim, plaka, sofor, firmano, bolgeno}, callback, asyncState)
        End Function
        
        Public Function Endpda_YeniSevkiyatDetayiEkle(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the Integers EmirId and fislogref, then firmano. The element here is lowercase
        ''' fislogref, while the add operation sends Fislogref, so the two are different element
        ''' names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_SevkiyatDetayiCikar", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_SevkiyatDetayiCikar(ByVal EmirId As Integer, ByVal fislogref As Integer, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_SevkiyatDetayiCikar", New Object() {EmirId, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_SevkiyatDetayiCikar(ByVal EmirId As Integer, ByVal fislogref As Integer, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_SevkiyatDetayiCikar", New Object() {EmirId, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_SevkiyatDetayiCikar(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends fisturu, fislogref and firmano and returns Boolean. The YuklemeKontrol variant
        ''' below has the identical signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three strings as pda_Yuklemeyi_AracaVeSoforesilAracayuklemeiptal. Only the
        ''' operation name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal", New Object() {fisturu, fislogref, firmano})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal(ByVal fisturu As String, ByVal fislogref As String, ByVal firmano As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal", New Object() {fisturu, fislogref, firmano}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeKontrol_AracaVeSoforesilAracayuklemeiptal(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends four strings. The first element is named Yuklemeemirno with a capital Y, which
        ''' differs from the other spellings of that name in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_YuklemeEmrine_Sofor_Arac_Kaydet", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_YuklemeEmrine_Sofor_Arac_Kaydet(ByVal Yuklemeemirno As String, ByVal arac As String, ByVal sofor As String, ByVal bolge As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_YuklemeEmrine_Sofor_Arac_Kaydet", New Object() {Yuklemeemirno, arac, sofor, bolge})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_YuklemeEmrine_Sofor_Arac_Kaydet(ByVal Yuklemeemirno As String, ByVal arac As String, ByVal sofor As String, ByVal bolge As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_YuklemeEmrine_Sofor_Arac_Kaydet", New Object() {Yuklemeemirno, arac, sofor, bolge}, callback, asyncState)
        End Function
        
        Public Function Endpda_YuklemeEmrine_Sofor_Arac_Kaydet(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends eleven values: a DataTable, nine strings and the trailing Boolean logo.
        ''' pda_yuklemekontrol_bilgi_al has the identical signature and array, so only the operation
        ''' name separates them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_yukleme_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_yukleme_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal plaka As String, ByVal yuklemeemirno As String, ByVal sofor As String, ByVal logo As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("pda_yukleme_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno, plaka, yuklemeemirno, sofor, logo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_yukleme_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal plaka As String, ByVal yuklemeemirno As String, ByVal sofor As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_yukleme_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno, plaka, yuklemeemirno, sofor, logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_yukleme_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same eleven values in the same order as pda_yukleme_bilgi_al, under a different
        ''' SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_yuklemekontrol_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_yuklemekontrol_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal plaka As String, ByVal yuklemeemirno As String, ByVal sofor As String, ByVal logo As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("pda_yuklemekontrol_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno, plaka, yuklemeemirno, sofor, logo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_yuklemekontrol_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal plaka As String, ByVal yuklemeemirno As String, ByVal sofor As String, ByVal logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_yuklemekontrol_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno, plaka, yuklemeemirno, sofor, logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_yuklemekontrol_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the first seven values of pda_yukleme_bilgi_al in the same order: tablo, tur,
        ''' fislogref, terminal, kullanici, firma_no and donemno. It leaves out plaka,
        ''' yuklemeemirno, sofor and logo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_kontrol_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_kontrol_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_kontrol_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_kontrol_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal tur As String, ByVal fislogref As String, ByVal terminal As String, ByVal kullanici As String, ByVal firma_no As String, ByVal donemno As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_kontrol_bilgi_al", New Object() {tablo, tur, fislogref, terminal, kullanici, firma_no, donemno}, callback, asyncState)
        End Function
        
        Public Function Endpda_kontrol_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the DataTable, two strings and the Date tarih. pda_malzeme_guncel_bilgi_al has the
        ''' identical signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_sayim_bilgisi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_sayim_bilgisi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal firma_no As String, ByVal tarih As Date) As Boolean
            Dim results() As Object = Me.Invoke("pda_sayim_bilgisi_al", New Object() {tablo, terminal, firma_no, tarih})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_sayim_bilgisi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal firma_no As String, ByVal tarih As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_sayim_bilgisi_al", New Object() {tablo, terminal, firma_no, tarih}, callback, asyncState)
        End Function
        
        Public Function Endpda_sayim_bilgisi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends tablo, kullanici and firma_no. The Lotlu variant takes the identical list, and the
        ''' operation name alone decides which service method runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_DonemSonusayim_bilgisi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_DonemSonusayim_bilgisi_al(ByVal tablo As System.Data.DataTable, ByVal kullanici As String, ByVal firma_no As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_DonemSonusayim_bilgisi_al", New Object() {tablo, kullanici, firma_no})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_DonemSonusayim_bilgisi_al(ByVal tablo As System.Data.DataTable, ByVal kullanici As String, ByVal firma_no As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_DonemSonusayim_bilgisi_al", New Object() {tablo, kullanici, firma_no}, callback, asyncState)
        End Function
        
        Public Function Endpda_DonemSonusayim_bilgisi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same three values as pda_DonemSonusayim_bilgisi_al, returning Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_DonemSonusayim_bilgisi_alLotlu", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_DonemSonusayim_bilgisi_alLotlu(ByVal tablo As System.Data.DataTable, ByVal kullanici As String, ByVal firma_no As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_DonemSonusayim_bilgisi_alLotlu", New Object() {tablo, kullanici, firma_no})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_DonemSonusayim_bilgisi_alLotlu(ByVal tablo As System.Data.DataTable, ByVal kullanici As String, ByVal firma_no As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_DonemSonusayim_bilgisi_alLotlu", New Object() {tablo, kullanici, firma_no}, callback, asyncState)
        End Function
        
        Public Function Endpda_DonemSonusayim_bilgisi_alLotlu(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same four values and types as pda_sayim_bilgisi_al, under its own SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_malzeme_guncel_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_malzeme_guncel_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal firma_no As String, ByVal tarih As Date) As Boolean
            Dim results() As Object = Me.Invoke("pda_malzeme_guncel_bilgi_al", New Object() {tablo, terminal, firma_no, tarih})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_malzeme_guncel_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal firma_no As String, ByVal tarih As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_malzeme_guncel_bilgi_al", New Object() {tablo, terminal, firma_no, tarih}, callback, asyncState)
        End Function
        
        Public Function Endpda_malzeme_guncel_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends six values: the DataTable, three strings, the Date tarih and the Boolean Logo, in
        ''' that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_urun_kabul_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_urun_kabul_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean) As Boolean
            Dim results() As Object = Me.Invoke("pda_urun_kabul_bilgi_al", New Object() {tablo, terminal, kuladi, firma_no, tarih, Logo})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_urun_kabul_bilgi_al(ByVal tablo As System.Data.DataTable, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal Logo As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_urun_kabul_bilgi_al", New Object() {tablo, terminal, kuladi, firma_no, tarih, Logo}, callback, asyncState)
        End Function
        
        Public Function Endpda_urun_kabul_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends no DataTable. A single urunad string with a Double miktar stands in for a row
        ''' table, followed by terminal, kuladi, firma_no and the Date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_urun_siparissiz_kabul_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_urun_siparissiz_kabul_bilgi_al(ByVal urunad As String, ByVal miktar As Double, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date) As Boolean
            Dim results() As Object = Me.Invoke("pda_urun_siparissiz_kabul_bilgi_al", New Object() {urunad, miktar, terminal, kuladi, firma_no, tarih})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_urun_siparissiz_kabul_bilgi_al(ByVal urunad As String, ByVal miktar As Double, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_urun_siparissiz_kabul_bilgi_al", New Object() {urunad, miktar, terminal, kuladi, firma_no, tarih}, callback, asyncState)
        End Function
        
        Public Function Endpda_urun_siparissiz_kabul_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends nine values, starting with the Boolean iadeurun. miktar and koliici are adjacent
        ''' Doubles. ambar is a String here, while MalzemeFisiKaydet sends an Integer element with
        ''' the same name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_yeni_urun_bilgi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_yeni_urun_bilgi_al(ByVal iadeurun As Boolean, ByVal aciklamasi As String, ByVal barkodu As String, ByVal miktar As Double, ByVal koliici As Double, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal ambar As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_yeni_urun_bilgi_al", New Object() {iadeurun, aciklamasi, barkodu, miktar, koliici, terminal, kuladi, firma_no, ambar})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_yeni_urun_bilgi_al(ByVal iadeurun As Boolean, ByVal aciklamasi As String, ByVal barkodu As String, ByVal miktar As Double, ByVal koliici As Double, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal ambar As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_yeni_urun_bilgi_al", New Object() {iadeurun, aciklamasi, barkodu, miktar, koliici, terminal, kuladi, firma_no, ambar}, callback, asyncState)
        End Function
        
        Public Function Endpda_yeni_urun_bilgi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends eight values: the DataTable, six strings and the Date tarih last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_sevkiyat_Borcu_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_sevkiyat_Borcu_al(ByVal tablo As System.Data.DataTable, ByVal carikod As String, ByVal cariad As String, ByVal aciklama As String, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date) As Boolean
            Dim results() As Object = Me.Invoke("pda_sevkiyat_Borcu_al", New Object() {tablo, carikod, cariad, aciklama, terminal, kuladi, firma_no, tarih})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_sevkiyat_Borcu_al(ByVal tablo As System.Data.DataTable, ByVal carikod As String, ByVal cariad As String, ByVal aciklama As String, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal tarih As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_sevkiyat_Borcu_al", New Object() {tablo, carikod, cariad, aciklama, terminal, kuladi, firma_no, tarih}, callback, asyncState)
        End Function
        
        Public Function Endpda_sevkiyat_Borcu_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends the DataTable and four strings, returning Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_sevkDonen_Fatura_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_sevkDonen_Fatura_al(ByVal tablo As System.Data.DataTable, ByVal aciklama As String, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_sevkDonen_Fatura_al", New Object() {tablo, aciklama, terminal, kuladi, firma_no})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_sevkDonen_Fatura_al(ByVal tablo As System.Data.DataTable, ByVal aciklama As String, ByVal terminal As String, ByVal kuladi As String, ByVal firma_no As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_sevkDonen_Fatura_al", New Object() {tablo, aciklama, terminal, kuladi, firma_no}, callback, asyncState)
        End Function
        
        Public Function Endpda_sevkDonen_Fatura_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends takipkod, gelenaciklama, gelentarih (a Date), kuladi and terminal.
        ''' pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al has the identical signature, so only the
        ''' operation name distinguishes the two.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_sevkiyat_BorcunaIadeFaturasi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_sevkiyat_BorcunaIadeFaturasi_al(ByVal takipkod As String, ByVal gelenaciklama As String, ByVal gelentarih As Date, ByVal kuladi As String, ByVal terminal As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_sevkiyat_BorcunaIadeFaturasi_al", New Object() {takipkod, gelenaciklama, gelentarih, kuladi, terminal})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_sevkiyat_BorcunaIadeFaturasi_al(ByVal takipkod As String, ByVal gelenaciklama As String, ByVal gelentarih As Date, ByVal kuladi As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_sevkiyat_BorcunaIadeFaturasi_al", New Object() {takipkod, gelenaciklama, gelentarih, kuladi, terminal}, callback, asyncState)
        End Function
        
        Public Function Endpda_sevkiyat_BorcunaIadeFaturasi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same five values and order as pda_sevkiyat_BorcunaIadeFaturasi_al. A missing result
        ''' reads as False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al(ByVal takipkod As String, ByVal gelenaciklama As String, ByVal gelentarih As Date, ByVal kuladi As String, ByVal terminal As String) As Boolean
            Dim results() As Object = Me.Invoke("pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al", New Object() {takipkod, gelenaciklama, gelentarih, kuladi, terminal})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function Beginpda_sevkiyat_BorcunuTeslimEtmeBilgisi_al(ByVal takipkod As String, ByVal gelenaciklama As String, ByVal gelentarih As Date, ByVal kuladi As String, ByVal terminal As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_sevkiyat_BorcunuTeslimEtmeBilgisi_al", New Object() {takipkod, gelenaciklama, gelentarih, kuladi, terminal}, callback, asyncState)
        End Function
        
        Public Function Endpda_sevkiyat_BorcunuTeslimEtmeBilgisi_al(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This is the only operation here declared as a Sub. It still sends all eight values and
        ''' waits for the response. Since no value comes back, finishing without an exception is the
        ''' only sign of success. The first four elements reuse the location names sent by
        ''' pda_UrunLotYerlestir.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/pda_UrunAdresKaydiAl", RequestNamespace:="http://tempuri.org/", ResponseNamespace:="http://tempuri.org/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub pda_UrunAdresKaydiAl(ByVal bolum As String, ByVal blok As String, ByVal raf As String, ByVal kat As String, ByVal urunlogref As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String)
            ' The array Invoke returns is ignored because there is no result to cast.
            Me.Invoke("pda_UrunAdresKaydiAl", New Object() {bolum, blok, raf, kat, urunlogref, firmano, terminal, kullanici})
        End Sub
        
        ''' <summary>
        ''' Returns an IAsyncResult like the other Begin methods, even though the operation has no
        ''' result value.
        ''' </summary>
        Public Function Beginpda_UrunAdresKaydiAl(ByVal bolum As String, ByVal blok As String, ByVal raf As String, ByVal kat As String, ByVal urunlogref As String, ByVal firmano As String, ByVal terminal As String, ByVal kullanici As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("pda_UrunAdresKaydiAl", New Object() {bolum, blok, raf, kat, urunlogref, firmano, terminal, kullanici}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Calls EndInvoke only to wait for completion and to rethrow any failure. There is nothing
        ''' to read from the results array.
        ''' </summary>
        Public Sub Endpda_UrunAdresKaydiAl(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
    End Class
    
End Namespace
