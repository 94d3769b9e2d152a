Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Collections
Imports System.Globalization


Namespace ROOT.CIMV2
''' <summary>
''' The class wraps one WMI Win32_Processor instance from ROOT\CIMV2 as a designer component. Every
''' typed property reads curObj, which is either a bound ManagementObject or an embedded
''' ManagementBaseObject. WMI nulls come back as 0, false, DateTime.MinValue or a NULL_ENUM_VALUE
''' member, and the IsXxxNull properties tell those apart from real values.
''' </summary>
Public Class Processor
	Inherits System.ComponentModel.Component
	
	''' <summary>
	''' This is built over the same object as curObj in every constructor, so the system properties
	''' always describe the object the typed properties read.
	''' </summary>
	Private PrivateSystemProperties As ManagementSystemProperties
	
	''' <summary>
	''' Only the path-based constructors and the ManagementObject constructor set this field.
	''' Members that need a WMI path, a scope, a commit or a method call check isEmbedded before
	''' using it.
	''' </summary>
	Private PrivateLateBoundObject As System.Management.ManagementObject
	
	Private AutoCommitProp As Boolean
	
	''' <summary>
	''' This holds the object given to the ManagementBaseObject constructor. Such an object has no
	''' path of its own, so Scope, Path, CommitObject, Reset and SetPowerState do nothing with it.
	''' </summary>
	Private embeddedObj As System.Management.ManagementBaseObject
	
	''' <summary>
	''' Every property getter indexes this one object. It refers to PrivateLateBoundObject or
	''' embeddedObj itself, not to a copy.
	''' </summary>
	Private curObj As System.Management.ManagementBaseObject
	
	''' <summary>
	''' This is true only after the ManagementBaseObject constructor. It decides whether path,
	''' scope, commit and method calls are carried out or skipped.
	''' </summary>
	Private isEmbedded As Boolean
	
	Private Shared CreatedWmiNamespace As String = "ROOT\CIMV2"
	
	''' <summary>
	''' CreateInstance uses this name, and ManagementClassName falls back to it when the wrapped
	''' object reports no class.
	''' </summary>
	Private Shared CreatedClassName As String = "Win32_Processor"
	
	''' <summary>
	''' The value is shared by every instance in the process. GetInstances and CreateInstance read
	''' it when they get no scope; the constructors never read it.
	''' </summary>
	Private Shared statMgmtScope As System.Management.ManagementScope = Nothing
	
	'
	' Initialisiert eine neue Instanz der Klasse.
	'
	Public Sub New()
		MyBase.New
		' With no path, the class check is skipped and the wrapped ManagementObject stays unbound
		' until a Path is assigned.
		InitializeObject(Nothing, Nothing, Nothing)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf die angegebene Klasse enthält.
	'
	Public Sub New(ByVal keyDeviceID As String)
		MyBase.New
		' The key path is built from the DeviceID, so "CPU0" gives
		' ROOT\CIMV2:Win32_Processor.DeviceID="CPU0". Its class name matches, so the check passes
		' without a WMI round trip.
		InitializeObject(Nothing, New System.Management.ManagementPath(Processor.ConstructPath(keyDeviceID)), Nothing)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf die angegebene Klasse enthält.
	'
	Public Sub New(ByVal mgmtScope As System.Management.ManagementScope, ByVal keyDeviceID As String)
		MyBase.New
		' This builds the same key path, bound through the given scope, which may point at a
		' remote computer.
		InitializeObject(mgmtScope, New System.Management.ManagementPath(Processor.ConstructPath(keyDeviceID)), Nothing)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal path As System.Management.ManagementPath, ByVal getOptions As System.Management.ObjectGetOptions)
		MyBase.New
		' If the path's ClassName is not Win32_Processor, the object is fetched and its derivation
		' checked, so instances of a subclass are accepted.
		InitializeObject(Nothing, path, getOptions)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal mgmtScope As System.Management.ManagementScope, ByVal path As System.Management.ManagementPath)
		MyBase.New
		' The scope decides which computer and namespace the path is resolved against.
		InitializeObject(mgmtScope, path, Nothing)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal path As System.Management.ManagementPath)
		MyBase.New
		InitializeObject(Nothing, path, Nothing)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal mgmtScope As System.Management.ManagementScope, ByVal path As System.Management.ManagementPath, ByVal getOptions As System.Management.ObjectGetOptions)
		MyBase.New
		' A mismatching class raises ArgumentException before any field is set.
		InitializeObject(mgmtScope, path, getOptions)
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal theObject As System.Management.ManagementObject)
		MyBase.New
		' Initialize has to run first because this constructor does not go through
		' InitializeObject.
		Initialize
		' Win32_Processor or any class derived from it is accepted, compared without regard to
		' case.
		If (CheckIfProperClass(theObject) = true) Then
			privateLateBoundObject = theObject
			privateSystemProperties = New ManagementSystemProperties(PrivateLateBoundObject)
			curObj = PrivateLateBoundObject
		Else
			' This is raised before any field is assigned, so a rejected object leaves no
			' half-built state.
			Throw New System.ArgumentException("Der Klassenname stimmt nicht überein.")
		End If
	End Sub
	
	'
	' Initialisiert eine neue Instanz der Klasse, die die references auf das angegebene ManagementPath-Objekt enthält.
	'
	Public Sub New(ByVal theObject As System.Management.ManagementBaseObject)
		MyBase.New
		Initialize
		' The object is checked by __CLASS and __DERIVATION only, because an embedded object has
		' no path.
		If (CheckIfProperClass(theObject) = true) Then
			embeddedObj = theObject
			privateSystemProperties = New ManagementSystemProperties(theObject)
			curObj = embeddedObj
			' This is set last. From here on, Scope and Path return Nothing, and commit and method
			' calls are skipped.
			isEmbedded = true
		Else
			Throw New System.ArgumentException("Der Klassenname stimmt nicht überein.")
		End If
	End Sub
	
	'
	' Gibt den namespace der zuverwendenden wmi-Klasse zurück.
	'
	<Browsable(true),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property OriginatingNamespace() As String
		Get
			' This is a fixed string. An instance read through a remote scope still reports
			' ROOT\CIMV2.
			Return "ROOT\CIMV2"
		End Get
	End Property
	
	'
	' Gibt den class-Namen der zuverwendenden wmi-Klasse zurück.
	'
	<Browsable(true),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property ManagementClassName() As String
		Get
			' The name falls back to Win32_Processor when there is no object, the object has no
			' class path, or __CLASS is missing. Otherwise it is the actual WMI class, which can
			' be a subclass name.
			Dim strRet As String = CreatedClassName
			If (curObj IsNot Nothing) Then
				If (curObj.ClassPath IsNot Nothing) Then
					strRet = CStr(curObj("__CLASS"))
					If ((strRet Is Nothing)  _
								OrElse (strRet Is String.Empty)) Then
						strRet = CreatedClassName
					End If
				End If
			End If
			Return strRet
		End Get
	End Property
	
	'
	' Gibt die System-Eigenschaften zurück.
	'
	<Browsable(true),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property SystemProperties() As ManagementSystemProperties
		Get
			Return privateSystemProperties
		End Get
	End Property
	
	'
	' Gibt das zugrundeliegende lateBound-Objekt zurück.
	'
	<Browsable(false),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public ReadOnly Property LateBoundObject() As System.Management.ManagementBaseObject
		Get
			' Returns the bound ManagementObject itself when not embedded. Values written through
			' its indexer are what CommitObject later puts.
			Return curObj
		End Get
	End Property
	
	'
	' Gibt den zu verwendenden scope zurück oder legt den scope fest, und gibt den scope zum aufrufauszuführenden wmi-Pfad zurück.
	'
	<Browsable(true),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Property Scope() As System.Management.ManagementScope
		Get
			' An embedded object has no scope of its own, so Nothing is returned.
			If (isEmbedded = false) Then
				Return privateLateBoundObject.Scope
			Else
				Return Nothing
			End If
		End Get
		Set
			' An assignment made on an embedded object is ignored without an error.
			If (isEmbedded = false) Then
				privateLateBoundObject.Scope = value
			End If
		End Set
	End Property
	
	'
	' Gibt an, ob Änderungen immer festgeschrieben werden sollen.
	'
	<Browsable(false),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Property AutoCommit() As Boolean
		Get
			Return AutoCommitProp
		End Get
		Set
			AutoCommitProp = value
		End Set
	End Property
	
	'
	' Gibt den Pfad zum zu verwendenden wmi-Objekt zurück oder legt diesen fest.
	'
	<Browsable(true)>  _
	Public Property Path() As System.Management.ManagementPath
		Get
			' An embedded object has no path, so Nothing is returned.
			If (isEmbedded = false) Then
				Return privateLateBoundObject.Path
			Else
				Return Nothing
			End If
		End Get
		Set
			' Like the Scope setter, this ignores the assignment for an embedded object.
			If (isEmbedded = false) Then
				' The new path is checked before it is assigned. A path of another class throws
				' ArgumentException and the old path stays in place.
				If (CheckIfProperClass(Nothing, value, Nothing) <> true) Then
					Throw New System.ArgumentException("Der Klassenname stimmt nicht überein.")
				End If
				privateLateBoundObject.Path = value
			End If
		End Set
	End Property
	
	'
	' Gibt den standardmäßig zu verwendenden scope zurück oder legt ihn fest.
	'
	<Browsable(true),  _
	 DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
	Public Shared Property StaticScope() As System.Management.ManagementScope
		Get
			' The value is process-wide. Changing it affects later GetInstances and CreateInstance
			' calls from every thread, but not instances that already exist.
			Return statMgmtScope
		End Get
		Set
			statMgmtScope = value
		End Set
	End Property
	
	''' <summary>
	''' This tells a WMI null apart from the 0 that AddressWidth returns in that case, and it drives
	''' ShouldSerializeAddressWidth.
	''' </summary>
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsAddressWidthNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("AddressWidth") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Prozessoradressenbreite in Bits.")>  _
	Public ReadOnly Property AddressWidth() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("AddressWidth") Is Nothing) Then
				' A null address width reads as 0, which is not a real width. Check
				' IsAddressWidthNull when the difference matters.
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("AddressWidth"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsArchitectureNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Architecture") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die ""Architecture""-Eigenschaft gibt die von dieser Plattform verwendete Prozessorarchitektur " & _
	"an. Die Eigenschaft gibt einen der folgenden       ganzzahligen Werte zurück:" & Chr(10) & "0 - x86 " & Chr(10) & "1 - MIPS " & Chr(10) & "2 - Alpha " & Chr(10) & "3 - PowerPC " & Chr(10) & "6 - ia64 " & Chr(10) & "9 - x64 " & Chr(10)  _
	)>  _
	Public ReadOnly Property Architecture() As ArchitectureValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Architecture") Is Nothing) Then
				' 10 is NULL_ENUM_VALUE. It lies outside the listed codes because 0 already means
				' X86, and a null architecture must not read as x86.
				Return CType(System.Convert.ToInt32(10),ArchitectureValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("Architecture")),ArchitectureValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsAvailabilityNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Availability") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Verfügbarkeit und der Status des Geräts. Die Eigenschaft ""Availability"" gibt z. B. an, " & _
	"dass das Gerät aktiv ist und sich nicht im Energiesparmodus (Wert=3) befindet. Die Energiesparmodi sind wie folgt definiert: Der Wert 13 (""Energiesparmodus - Unbekannt"") gibt an, dass sich das Gerät im Energiesparmodus " & _
	"befindet, aber der genaue Status unbekannt ist; 14 (""Niedriger Energiestatus"") gibt an, dass sich das Gerät im Energiesparmodus befindet, aber noch funktioniert und die Leistung verringert ist; 15 (""Standby"") gibt an, " & _
	"dass das Gerät nicht funktioniert, aber schnell reaktiviert werden kann; 17 (""Warnung"") gibt an, dass sich das Gerät sowohl in einem Warnungs- als auch in einem Energiesparmodus befindet.")>  _
	Public ReadOnly Property Availability() As AvailabilityValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Availability") Is Nothing) Then
				' 0 is AvailabilityValues.NULL_ENUM_VALUE. No other member of that enum has the
				' value 0, so it cannot be mistaken for a real state.
				Return CType(System.Convert.ToInt32(0),AvailabilityValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("Availability")),AvailabilityValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Caption"" gibt eine kurze Textbeschreibung (eine Zeile) des Objekts an.")>  _
	Public ReadOnly Property Caption() As String
		Get
			' String properties apply no default, so a WMI null comes back as Nothing.
			Return CType(curObj("Caption"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsConfigManagerErrorCodeNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ConfigManagerErrorCode") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Gibt den Fehlercode des Win32-Konfigurations-Managers an. Die folgenden Werte können zurückge" & _
	"geben werden: " & Chr(10) & "0" & Chr(9) & "Dieses Gerät funktioniert ordnungsgemäß. " & Chr(10) & _
	"1" & Chr(9) & "Das Gerät funktioniert einwandfrei. " & Chr(10) & _
	"2" & Chr(9) & "Der Treiber für dieses Gerät konnte nicht geladen werden. " & Chr(10) & _
	"3" & Chr(9) & "Der Treiber für dieses Gerät ist entweder beschädigt, oder es stehen nicht genügend Arbeitsspeicher oder andere Ressourcen zur Verfügung. " & Chr(10) & _
	"4" & Chr(9) & "Dieses Gerät funktioniert nicht ordnungsgemäß. Eventuell ist einer der Treiber oder die Registrierung beschädigt. " & Chr(10) & _
	"5" & Chr(9) & "Der Treiber für dieses Gerät erfordert eine Ressource, die Windows nicht verwalten kann. " & Chr(10) & _
	"6" & Chr(9) & "Die Startkonfiguration dieses Geräts verursacht Konflikte mit anderen Geräten. " & Chr(10) & _
	"7" & Chr(9) & "Filterung nicht möglich. " & Chr(10) & _
	"8" & Chr(9) & "Das Treiberladegerät für dieses Gerät ist nicht vorhanden. " & Chr(10) & _
	"9" & Chr(9) & "Dieses Gerät funktioniert nicht ordnungsgemäß, da die steuernde Firmware die Ressourcen für das Gerät falsch angibt. " & Chr(10) & _
	"10" & Chr(9) & "Das Gerät kann nicht gestartet werden. " & Chr(10) & _
	"11" & Chr(9) & "Das Gerät ist fehlgeschlagen. " & Chr(10) & _
	"12" & Chr(9) & "Dieses Gerät kann keine ausreichenden freien Ressourcen finden, die verwendet werden können. " & Chr(10) & _
	"13" & Chr(9) & "Die Ressourcen des Geräts können nicht verifiziert werden. " & Chr(10) & _
	"14" & Chr(9) & "Sie müssen den Computer neu starten, damit dieses Gerät ordnungsgemäß funktioniert. " & Chr(10) & _
	"15" & Chr(9) & "Das Gerät funktioniert nicht richtig, da beim erneuten Auflisten möglicherweise ein Fehler aufgetreten ist. " & Chr(10) & _
	"16" & Chr(9) & "Es konnten nicht alle Ressourcen identifiziert werden, die das Gerät verwendet. " & Chr(10) & _
	"17" & Chr(9) & "Dieses Gerät fordert einen unbekannten Ressourcentyp an. " & Chr(10) & _
	"18" & Chr(9) & "Die Treiber für dieses Gerät müssen erneut installiert werden. " & Chr(10) & _
	"19" & Chr(9) & "Die Registrierung ist eventuell beschädigt. " & Chr(10) & _
	"20" & Chr(9) & "Fehler beim Verwenden des VxD-Ladeprogramms. " & Chr(10) & _
	"21" & Chr(9) & "Systemfehler: Versuchen Sie, den Treiber für dieses Gerät zu ändern. Falls dies nicht funktioniert, finden Sie weitere Informationen in der Hardwaredokumentation. Das Gerät wird entfernt. " & Chr(10) & _
	"22" & Chr(9) & "Das Gerät wurde deaktiviert. " & Chr(10) & _
	"23" & Chr(9) & "Systemfehler: Versuchen Sie, den Treiber für dieses Gerät zu ändern. Falls dies nicht funktioniert, finden Sie weitere Informationen in der Hardwaredokumentation. " & Chr(10) & _
	"24" & Chr(9) & "Dieses Gerät ist entweder nicht vorhanden, funktioniert nicht ordnungsgemäß, oder es wurden nicht alle Treiber installiert. " & Chr(10) & _
	"25" & Chr(9) & "Das Gerät wird eingerichtet. " & Chr(10) & _
	"26" & Chr(9) & "Das Gerät wird eingerichtet. " & Chr(10) & _
	"27" & Chr(9) & "Das Gerät hat keine gültige Protokollkonfiguration. " & Chr(10) & _
	"28" & Chr(9) & "Die Treiber für dieses Gerät wurden nicht installiert. " & Chr(10) & _
	"29" & Chr(9) & "Dieses Gerät funktioniert nicht ordnungsgemäß, da die Firmware des Geräts die erforderlichen Ressourcen nicht zur Verfügung stellt. " & Chr(10) & _
	"30" & Chr(9) & "Dieses Gerät greift auf eine Interruptanforderung (IRQ) zu, die bereits von einem anderen Gerät verwendet wird. " & Chr(10) & _
	"31" & Chr(9) & "Das Gerät funktioniert nicht ordnungsgemäß, da Windows die für das Gerät erforderlichen Treiber nicht laden kann.")>  _
	Public ReadOnly Property ConfigManagerErrorCode() As ConfigManagerErrorCodeValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ConfigManagerErrorCode") Is Nothing) Then
				' 32 is one past the highest listed code 31, so a null cannot be mistaken for code
				' 0, which reads as working.
				Return CType(System.Convert.ToInt32(32),ConfigManagerErrorCodeValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("ConfigManagerErrorCode")),ConfigManagerErrorCodeValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsConfigManagerUserConfigNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ConfigManagerUserConfig") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Gibt an, ob das Gerät eine benutzerdefinierte Konfiguration verwendet.")>  _
	Public ReadOnly Property ConfigManagerUserConfig() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ConfigManagerUserConfig") Is Nothing) Then
				' A null reads as false, the same as a reported false. Only
				' IsConfigManagerUserConfigNull separates them.
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("ConfigManagerUserConfig"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsCpuStatusNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CpuStatus") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""CpuStatus"" gibt den aktuellen Status des Prozessors an. Änderungen ergeben " & _
	"sich aus der Verwendung, nicht aus dem physikalischen Zustand des Prozessors.")>  _
	Public ReadOnly Property CpuStatus() As CpuStatusValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CpuStatus") Is Nothing) Then
				' 8 is used instead of 0 because 0 is the real code Unbekannt.
				Return CType(System.Convert.ToInt32(8),CpuStatusValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("CpuStatus")),CpuStatusValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("""CreationClassName"" gibt den Namen der Klasse oder Teilklasse an, die beim Erstellen einer Instanz verwendet wird. Wenn diese Eigenschaft mit anderen Schlüsseleigenschaften dieser Klasse verwendet wird, können alle Instanzen der Klasse und der Teilklassen eindeutig erkannt werden.")>  _
	Public ReadOnly Property CreationClassName() As String
		Get
			Return CType(curObj("CreationClassName"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsCurrentClockSpeedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CurrentClockSpeed") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die aktuelle Prozessorgeschwindigkeit (in MHz).")>  _
	Public ReadOnly Property CurrentClockSpeed() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CurrentClockSpeed") Is Nothing) Then
				' The value is in MHz, and 0 stands for a WMI null.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("CurrentClockSpeed"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsCurrentVoltageNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CurrentVoltage") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	''' <summary>
	''' This is the raw encoded value, not volts; see the decoding note in the getter.
	''' </summary>
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("""CurrentVoltage"" gibt die Prozessorspannung an. Die Bits 0-6 enthalten die aktuelle Prozessorspann" & _
	"ung mal 10. " & "Dieser Wert wird nur festgelegt, wenn SMBIOS einen Spannungswert verwendet. Die " & _
	"Werte werden in ""VoltageCaps"" angezeigt." & Chr(10) & "Beispiel: Der Feldwert f" & _
	"ür eine Prozessorspannung von 1,8 Volt ist 92h = 80h + (1.8 x 10) = 80h + 18 = 80h + 12h.")>  _
	Public ReadOnly Property CurrentVoltage() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("CurrentVoltage") Is Nothing) Then
				' The value is returned undecoded. By the description above, 0x92 (146) is 80h
				' plus 18. A caller has to mask with 0x7F to get 18 and divide by 10 to get 1.8
				' volts.
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("CurrentVoltage"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsDataWidthNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("DataWidth") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Prozessordatenbreite in Bits.")>  _
	Public ReadOnly Property DataWidth() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("DataWidth") Is Nothing) Then
				' 0 stands for a WMI null, not a real data width.
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("DataWidth"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Description"" gibt eine Textbeschreibung des Objekts an. ")>  _
	Public ReadOnly Property Description() As String
		Get
			Return CType(curObj("Description"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""DeviceID"" enthält eine Zeichenfolge, die den Prozessor von anderen Geräten im System unterscheidet.")>  _
	Public ReadOnly Property DeviceID() As String
		Get
			' This is the key property. ConstructPath builds instance paths from it.
			Return CType(curObj("DeviceID"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsErrorClearedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ErrorCleared") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""ErrorCleared"" ist ein boolescher Wert, der angibt, dass der in der Eigensc" & _
	"haft ""LastErrorCode"" angezeigte Fehler behoben ist.")>  _
	Public ReadOnly Property ErrorCleared() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ErrorCleared") Is Nothing) Then
				' A null reads as false. Use IsErrorClearedNull to tell it from a reported false.
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("ErrorCleared"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die formfreie Zeichenfolge ""ErrorDescription"" enthält Informationen über den in der Eigens" & _
	"chaft ""LastErrorCode"" angezeigten Fehler und eventuelle Korrekturvorgänge.")>  _
	Public ReadOnly Property ErrorDescription() As String
		Get
			Return CType(curObj("ErrorDescription"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsExtClockNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ExtClock") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""ExtClock"" gibt die externe Uhrfrequenz an. Wenn die Frequenz unbekannt ist" & _
	", ist diese Eigenschaft Null.")>  _
	Public ReadOnly Property ExtClock() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ExtClock") Is Nothing) Then
				' The description says an unknown frequency is null, and here that unknown reads
				' as 0.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("ExtClock"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsFamilyNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Family") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Der Prozessorfamilientyp. Werte enthalten z. B. ""Pentium(R)-Prozessor mit MMX(TM)-Technologie"" (1" & _
	"4) und ""68040"" (96).")>  _
	Public ReadOnly Property Family() As FamilyValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Family") Is Nothing) Then
				' 0 is FamilyValues.NULL_ENUM_VALUE. Codes that fall in gaps of the enum, such as
				' 20 to 23, come back as unnamed numbers.
				Return CType(System.Convert.ToInt32(0),FamilyValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("Family")),FamilyValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsInstallDateNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("InstallDate") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""InstallDate"" gibt an, wann das Objekt installiert wurde. Wenn der Wert nic" & _
	"ht angegeben ist, kann das Objekt trotzdem installiert sein.")>  _
	Public ReadOnly Property InstallDate() As Date
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("InstallDate") Is Nothing) Then
				' DateTime.MinValue stands for null. A present value goes through ToDateTime,
				' which throws ArgumentOutOfRangeException on a malformed string, so reading this
				' property can throw.
				Return System.DateTime.MinValue
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return Processor.ToDateTime(CType(curObj("InstallDate"),String))
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsL2CacheSizeNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L2CacheSize") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""L2CacheSize"" gibt die Größe des L2-Cache für den Prozessor an. Ein L2-Cac" & _
	"he ist ein externer Speicherbereich mit schnelleren Zugriffszeiten als der Haupt-RAM-Speicher.")>  _
	Public ReadOnly Property L2CacheSize() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L2CacheSize") Is Nothing) Then
				' 0 stands for null, the same as a cache reported as size 0. IsL2CacheSizeNull
				' separates the two.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("L2CacheSize"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsL2CacheSpeedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L2CacheSpeed") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""L2CacheSpeed"" gibt die Taktfrequenz des L2-Cache für den Prozessor an. Ein" & _
	" L2-Cache ist ein externer Speicherbereich mit schnelleren Zugriffszeiten als der Haupt" & _
	"-RAM-Speicher.")>  _
	Public ReadOnly Property L2CacheSpeed() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L2CacheSpeed") Is Nothing) Then
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("L2CacheSpeed"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsL3CacheSizeNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L3CacheSize") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die ""L3CacheSize""-Eigenschaft gibt die Größe des L3-Cache für den Prozessor an. Ein L3-Cache " & _
	"ist ein externer Speicherbereich mit schnelleren " & _
	"Zugriffszeiten als der Haupt-RAM-Speicher.")>  _
	Public ReadOnly Property L3CacheSize() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L3CacheSize") Is Nothing) Then
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("L3CacheSize"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsL3CacheSpeedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L3CacheSpeed") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die ""L3CacheSpeed""-Eigenschaft gibt die Taktfrequenz des L3-Cache für den Prozessor an. Ein" & _
	" L3-Cache ist ein externer Speicherbereich mit schnelleren Zugriffszeiten als der Haupt" & _
	"-RAM-Speicher.")>  _
	Public ReadOnly Property L3CacheSpeed() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("L3CacheSpeed") Is Nothing) Then
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("L3CacheSpeed"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsLastErrorCodeNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("LastErrorCode") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("""LastErrorCode"" gibt den letzten Fehlercode des logischen Geräts an.")>  _
	Public ReadOnly Property LastErrorCode() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("LastErrorCode") Is Nothing) Then
				' 0 stands for null, so a missing error code and an error code of 0 look the same
				' here.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("LastErrorCode"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsLevelNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Level") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""Level"" definiert den Prozessortyp. Der Wert ist abhängig von der Prozessora" & _
	"rchitektur.")>  _
	Public ReadOnly Property Level() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Level") Is Nothing) Then
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("Level"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsLoadPercentageNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("LoadPercentage") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""LoadPercentage"" gibt die Ladekapazität des Prozessors ermittelt über die l" & _
	"etzte Sekunde an.")>  _
	Public ReadOnly Property LoadPercentage() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("LoadPercentage") Is Nothing) Then
				' A null reads as 0, which looks the same as an idle processor. Check
				' IsLoadPercentageNull first.
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("LoadPercentage"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Manufacturer"" gibt den Hersteller des Prozessors an." & Chr(10) & "B" & _
	"eispiel: GenuineSilicon")>  _
	Public ReadOnly Property Manufacturer() As String
		Get
			Return CType(curObj("Manufacturer"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsMaxClockSpeedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("MaxClockSpeed") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die maximale Prozessorgeschwindigkeit (in MHz).")>  _
	Public ReadOnly Property MaxClockSpeed() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("MaxClockSpeed") Is Nothing) Then
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("MaxClockSpeed"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Name"" definiert die Objektbezeichnung. Wenn sich diese Eigenschaft in eine" & _
	"r Teilklasse befindet, kann die Eigenschaft ""Name"" als Eigenschaft ""Key"" " & _
	"überschrieben werden.")>  _
	Public ReadOnly Property Name() As String
		Get
			Return CType(curObj("Name"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsNumberOfCoresNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("NumberOfCores") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die ""NumberOfCores""-Eigenschaft enthält die Gesamtanzahl von Kernspeichern für einen Prozes" & _
	"sor. " & "Für einen Computer mit zwei Kernspeichern lautet der Wert z. B. ""NumberOfCores = 2"".")>  _
	Public ReadOnly Property NumberOfCores() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("NumberOfCores") Is Nothing) Then
				' 0 stands for null and cannot be taken as a core count.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("NumberOfCores"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsNumberOfLogicalProcessorsNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("NumberOfLogicalProcessors") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die ""NumberOfLogicalProcessors""-Eigenschaft gibt die Gesamtanzahl von logischen Prozessoren" & _
	" an.")>  _
	Public ReadOnly Property NumberOfLogicalProcessors() As UInteger
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("NumberOfLogicalProcessors") Is Nothing) Then
				' 0 stands for null and cannot be taken as a count of logical processors.
				Return System.Convert.ToUInt32(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("NumberOfLogicalProcessors"),UInteger)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Eine formfreie Zeichenfolge, die den Typ der Prozessorfamilie beschreibt. Wird verwendet, wen" & _
	"n die Eigenschaft ""family"" auf 1 (""Andere"") gesetzt ist. Der Wert sollte Null " & _
	"sein, wenn die Eigenschaft ""family"" einen anderen Wert aufweist.")>  _
	Public ReadOnly Property OtherFamilyDescription() As String
		Get
			Return CType(curObj("OtherFamilyDescription"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Gibt die Win32 Plug & Play-Gerätekennung des logischen Geräts an. Beispiel: *PNP030b")>  _
	Public ReadOnly Property PNPDeviceID() As String
		Get
			Return CType(curObj("PNPDeviceID"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Gibt die Energie-spezifischen Funktionen des logischen Geräts an. Die Werte 0=""Unbekannt"", 1" & _
	"=""Nicht unterstützt"" und 2=""Deaktiviert"" können angegeben werden. Der Wert 3=""Aktiviert"" gibt an, dass die Energieverwaltungsfunktionen aktivie" & _
	"rt sind, aber die exakte Funktion unbekannt ist oder die Informationen nicht verfügba" & _
	"r sind. ""Automatische Energiesparmodi"" (4) gibt an, dass ein Gerät" & _
	" seinen Energiestatus basierend auf dem Energieverbrauch oder anderen Kriterien " & _
	"ändern kann. ""Energiestatus einstellbar"" (5) gibt an, dass die Methode " & _
	"""SetPowerState"" unterstützt wird. ""Energiezyklus unterstützt"" (6) g" & _
	"ibt an, dass die Methode ""SetPowerState"" mit dem Parameter ""PowerState"" " & _
	"5 (""Energiezyklus"") ausgeführt werden kann. ""Geplante Reaktivierung" & _
	" unterstützt"" (7) gibt an, dass die Methode ""SetPowerState"" mit dem" & _
	" Parameter ""PowerState"" 5 (""Energiezyklus"") und dem Parameter ""Time"" ausgeführt werden kann.")>  _
	Public ReadOnly Property PowerManagementCapabilities() As PowerManagementCapabilitiesValues()
		Get
			' Each element is converted one by one, so the result has the same length as the WMI
			' array.
			Dim arrEnumVals As System.Array = CType(curObj("PowerManagementCapabilities"),System.Array)
			' WMI leaves the array out for many processors; that gives an empty result too.
			If (arrEnumVals Is Nothing) Then Return New PowerManagementCapabilitiesValues() {}
			' An upper bound of Length - 1 gives exactly Length elements. For an empty WMI array
			' this is -1, which gives an empty result.
			Dim arrRetVals(arrEnumVals.Length - 1) As PowerManagementCapabilitiesValues
			Dim enumCntr As Integer = 0
			enumCntr = 0
			Do While (enumCntr < arrEnumVals.Length)
				arrRetVals(enumCntr) = CType(System.Convert.ToInt32(arrEnumVals.GetValue(enumCntr)),PowerManagementCapabilitiesValues)
				enumCntr = (enumCntr + 1)
			Loop
			Return arrRetVals
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsPowerManagementSupportedNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("PowerManagementSupported") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Boolescher Wert, der angibt, dass das Gerät im Stromsparmodus verwaltet werden kann, z. B. da" & _
	"ss es in den Stromsparmodus versetzt werden kann. Dieser Boolescher Wert zeigt nicht a" & _
	"n, ob die Energiesparverwaltungs-Funktionen zurzeit aktiviert sind oder welche der F" & _
	"unktionen unterstützt werden. Verwenden Sie das Array ""PowerManagementCapabilities"", um diese Informationen anzuzeigen. Falls dieser W" & _
	"ert auf FALSE festgelegt ist, sollte der ganzzahlige Wert 1 für die Zeichenfolge ""N" & _
	"ot Supported"" der einzige Eintrag im Array ""PowerManagementCapabilities"" sein.")>  _
	Public ReadOnly Property PowerManagementSupported() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("PowerManagementSupported") Is Nothing) Then
				' A null reads as false, the same as "not supported". Use
				' IsPowerManagementSupportedNull to separate the two.
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("PowerManagementSupported"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""ProcessorId"" enthält Prozessor-spezifische Informationen, die die Prozesso" & _
	"rfunktionen beschreiben. Für x86-CPUs ist das Feldformat abhängig von der Unterstütz" & _
	"ung der CPUID-Anweisung. Wenn die Anweisung unterstützt wird, enthält die Eigensch" & _
	"aft ""ProcessorId"" zwei DWORD-formatierte Werte. Der erste Wert (Offset " & _
	"08h-0Bh) ist der EAX-Wert, der von einer CPUID-Anweisung mit der EAX-Eingabe 1 " & _
	"zurückgegeben wird. Der zweite Wert (Offset 0Ch-0Fh) ist der EDX-Wert, der von diese" & _
	"r Anweisung zurückgegeben wird. Nur die ersten zwei Bytes dieser Eigenschaft sind wichtig (alle an" & _
	"deren sind 0) und enthalten (in WORD-Format) den Inhalt der DX-Register bei CPU-Neustart.")>  _
	Public ReadOnly Property ProcessorId() As String
		Get
			Return CType(curObj("ProcessorId"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsProcessorTypeNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ProcessorType") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""ProcessorType"" gibt die primäre Funktion des Prozessors an.")>  _
	Public ReadOnly Property ProcessorType() As ProcessorTypeValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("ProcessorType") Is Nothing) Then
				' 0 is ProcessorTypeValues.NULL_ENUM_VALUE, which no real type uses.
				Return CType(System.Convert.ToInt32(0),ProcessorTypeValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("ProcessorType")),ProcessorTypeValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsRevisionNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Revision") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""Revision"" gibt die Architektur-abhängige Revisionsebene des Systems an. Die" & _
	"ser Wert ist abhängig von der Prozessorarchitektur und enthält die gleichen Werte wie " & _
	"""Version"" in numerischem Format.")>  _
	Public ReadOnly Property Revision() As UShort
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("Revision") Is Nothing) Then
				Return System.Convert.ToUInt16(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("Revision"),UShort)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Eine formfreie Zeichenfolge, die die Funktion des Prozessors beschreibt, z. B. ""Hauptproz" & _
	"essor"" oder ""Mathematischer Prozessor"".")>  _
	Public ReadOnly Property Role() As String
		Get
			Return CType(curObj("Role"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsSecondLevelAddressTranslationExtensionsNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("SecondLevelAddressTranslationExtensions") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die SecondLevelAddressTranslationExtensions-Eigenschaft bestimmt, ob der Prozessor Adressüb" & _
	"ersetzungserweiterungen unterstützt, die für die Virtualisierung verwendet werden.")>  _
	Public ReadOnly Property SecondLevelAddressTranslationExtensions() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("SecondLevelAddressTranslationExtensions") Is Nothing) Then
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("SecondLevelAddressTranslationExtensions"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""SocketDesignation"" enthält den Chipsockeltyp, der auf der Platine verwen" & _
	"det wird." & Chr(10) & "Beispiel: J202")>  _
	Public ReadOnly Property SocketDesignation() As String
		Get
			Return CType(curObj("SocketDesignation"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Status"" gibt den aktuellen Status des Objekts an. Es können betriebsbereite " & _
	"oder nicht betriebsbereite Zustände definiert werden. Betriebsbereite Zustände sind """ & _
	"OK"", ""Heruntergestuft"" und ""Künftiger Fehler"". ""Künftiger Fehler" & _
	""" gibt an, dass ein Element ordnungsgemäß funktioniert, aber in naher Zukunft e" & _
	"in Fehler auftreten wird. Ein Beispiel ist eine SMART-aktivierte Festplatte. Nicht betriebsbereite Z" & _
	"ustände sind ""Fehler"", ""Starten"", ""Beenden"" und ""Dienst"". ""Dienst" & _
	""" kann während des erneuten Spiegelns eines Datenträgers, beim erneuten Laden einer " & _
	"Benutzerberechtigungsliste oder einem anderen administrativen Vorgang zutreffen. Nicht alle Vorgänge sind online.")>  _
	Public ReadOnly Property Status() As String
		Get
			Return CType(curObj("Status"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsStatusInfoNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("StatusInfo") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Zeichenfolge ""StatusInfo"" gibt den Gerätestatus an: ""Aktiviert"" (Wert = 3), ""Deaktivier" & _
	"t"" (4), ""Andere"" (1) oder ""Unbekannt"" (2). Der Wert 5 (""Nicht anwendbar" & _
	""") wird verwendet, wenn diese Eigenschaft nicht auf das logische Gerät zutrifft.")>  _
	Public ReadOnly Property StatusInfo() As StatusInfoValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("StatusInfo") Is Nothing) Then
				' 0 is StatusInfoValues.NULL_ENUM_VALUE, which no real status uses.
				Return CType(System.Convert.ToInt32(0),StatusInfoValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("StatusInfo")),StatusInfoValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Eine formfreie Zeichenfolge, die die Revisionsstufe des Prozessors in der Prozessorfamilie a" & _
	"ngibt.")>  _
	Public ReadOnly Property Stepping() As String
		Get
			Return CType(curObj("Stepping"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("""CSCreationClassName"" des bereichsdefinierenden Systems.")>  _
	Public ReadOnly Property SystemCreationClassName() As String
		Get
			Return CType(curObj("SystemCreationClassName"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Der Name des bereichsdefinierenden Systems.")>  _
	Public ReadOnly Property SystemName() As String
		Get
			Return CType(curObj("SystemName"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Eine globale eindeutige Kennung für den Prozessor. Diese Kennung ist nur innerhalb einer Proz" & _
	"essorfamilie eindeutig.")>  _
	Public ReadOnly Property UniqueId() As String
		Get
			Return CType(curObj("UniqueId"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsUpgradeMethodNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("UpgradeMethod") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("CPU-Socketinformationen, die Daten enthalten, wie dieser Prozessor aktualisiert werden kann " & _
	"(wenn Updates unterstützt werden). Diese Eigenschaft besteht aus einer Aufzählung " & _
	"mit ganzen Zahlen.")>  _
	Public ReadOnly Property UpgradeMethod() As UpgradeMethodValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("UpgradeMethod") Is Nothing) Then
				' 0 is UpgradeMethodValues.NULL_ENUM_VALUE. Codes above 18 come back as unnamed
				' numbers.
				Return CType(System.Convert.ToInt32(0),UpgradeMethodValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("UpgradeMethod")),UpgradeMethodValues)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 Description("Die Eigenschaft ""Version"" gibt eine Architektur-abhängige Revisionsnummer für den Prozessor" & _
	" an. Hinweis: Dieses Mitglied wird nicht in Windows 95 verwendet." & Chr(10) & "" & _
	"Beispiel: Modell 2, Stepping 12.")>  _
	Public ReadOnly Property Version() As String
		Get
			Return CType(curObj("Version"),String)
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsVirtualizationFirmwareEnabledNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VirtualizationFirmwareEnabled") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die VirtualizationFirmwareEnabled-Eigenschaft bestimmt, ob für die Firmware Virtualisierung" & _
	"serweiterungen aktiviert sind.")>  _
	Public ReadOnly Property VirtualizationFirmwareEnabled() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VirtualizationFirmwareEnabled") Is Nothing) Then
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("VirtualizationFirmwareEnabled"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsVMMonitorModeExtensionsNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VMMonitorModeExtensions") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die VMMonitorModeExtensions-Eigenschaft bestimmt, ob der Prozessor Intel- oder AMD-Erweiterun" & _
	"gen für die Überwachung virtueller Computer unterstützt.")>  _
	Public ReadOnly Property VMMonitorModeExtensions() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VMMonitorModeExtensions") Is Nothing) Then
				Return System.Convert.ToBoolean(0)
				'dieser Wert ist auch gültig, da der zurückzugebende Wert nichtnullfähig ist.
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(curObj("VMMonitorModeExtensions"),Boolean)
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(false)>  _
	Public ReadOnly Property IsVoltageCapsNull() As Boolean
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VoltageCaps") Is Nothing) Then
				Return true
			Else
				Return false
			End If
		End Get
	End Property
	
	<DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden),  _
	 Browsable(true),  _
	 TypeConverterAttribute(GetType(WMIValueTypeConverter)),  _
	 Description("Die Eigenschaft ""VoltageCaps"" gibt die möglichen Spannungen des Prozessors an. Die Bits 0-3 " & _
	"geben bestimmte Spannungen an, die der Prozessorsocket annehmen kann. Alle anderen Bits sollten Null sein. " & _
	"Der Socket ist konfigurierbar, wenn mehrere Bits festgelegt sind. Die Spannungsbereiche werden in " & _
	"""CurrentVoltage"" angezeigt. Wenn die Eigenschaft NULL ist, sind die möglichen Spannungen unbekannt.")>  _
	Public ReadOnly Property VoltageCaps() As VoltageCapsValues
		Get
			'Den zurückzugebenden Wert ermitteln, dazu zunächst sehen, ob dieser tatsächlich vorhanden ist:
			If (curObj("VoltageCaps") Is Nothing) Then
				' 8 marks null. Real values are bit combinations, so Val_5 plus Val_3_3 gives 3,
				' which has no member of its own and comes back as an unnamed number.
				Return CType(System.Convert.ToInt32(8),VoltageCapsValues)
				'der zurückgegebene Wert ist NULL
			Else
				'Wert zurückgeben und ggf. umwandeln
				Return CType(System.Convert.ToInt32(curObj("VoltageCaps")),VoltageCapsValues)
			End If
		End Get
	End Property
	
	'
	' Prüft, ob der Name der Klasse, der durch das angegebene Objekt
	' dargestellt wird, mit dem Klassennamen dieser Klasse übereinstimmt.
	'
	Private Function CheckIfProperClass(ByVal mgmtScope As System.Management.ManagementScope, ByVal path As System.Management.ManagementPath, ByVal OptionsParam As System.Management.ObjectGetOptions) As Boolean
		' This fast path accepts the path when its ClassName already matches, compared
		' case-insensitively and culture-invariantly, without contacting WMI. ConstructPath paths
		' always pass here.
		If ((path IsNot Nothing)  _
					AndAlso (String.Compare(path.ClassName, Me.ManagementClassName, true, System.Globalization.CultureInfo.InvariantCulture) = 0)) Then
			Return true
		Else
			' Otherwise a ManagementObject is built for the path and checked. Reading its
			' properties binds it to WMI, so a path to a missing instance or an unreachable
			' computer fails here, before anything is assigned.
			Return CheckIfProperClass(New System.Management.ManagementObject(mgmtScope, path, OptionsParam))
		End If
	End Function
	
	'
	' Prüft, ob der Name der Klasse, der durch das angegebene Objekt
	' dargestellt wird, mit dem Klassennamen dieser Klasse übereinstimmt.
	'
	Private Function CheckIfProperClass(ByVal theObj As System.Management.ManagementBaseObject) As Boolean
		' The class is compared against ManagementClassName. During construction curObj is still
		' unset, so that name is "Win32_Processor". When the Path setter runs later, it is the
		' class of the current object.
		If ((theObj IsNot Nothing)  _
					AndAlso (String.Compare(CType(theObj("__CLASS"),String), Me.ManagementClassName, true, System.Globalization.CultureInfo.InvariantCulture) = 0)) Then
			Return true
		Else
			' __DERIVATION lists every ancestor class. A match anywhere in it accepts instances of
			' classes derived from Win32_Processor.
			Dim parentClassArray As System.Array = CType(theObj("__DERIVATION"),System.Array)
			If (parentClassArray IsNot Nothing) Then
				Dim count As Integer = 0
				count = 0
				Do While (count < parentClassArray.Length)
					If (String.Compare(CType(parentClassArray.GetValue(count),String), Me.ManagementClassName, true, System.Globalization.CultureInfo.InvariantCulture) = 0) Then
						Return true
					End If
					count = (count + 1)
				Loop
			End If
			' Reached only when neither the class nor any ancestor matches. All callers turn false
			' into an ArgumentException.
			Return false
		End If
	End Function
	
	''' <summary>
	''' The component model finds ShouldSerialize methods by name, private ones included. Returning
	''' false for a WMI null makes the designer treat the property as unset, and
	''' WMIValueTypeConverter then shows it blank instead of the 0 fallback. Every ShouldSerialize
	''' method below follows the same rule for its property.
	''' </summary>
	Private Function ShouldSerializeAddressWidth() As Boolean
		If (Me.IsAddressWidthNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeArchitecture() As Boolean
		If (Me.IsArchitectureNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeAvailability() As Boolean
		If (Me.IsAvailabilityNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeConfigManagerErrorCode() As Boolean
		If (Me.IsConfigManagerErrorCodeNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeConfigManagerUserConfig() As Boolean
		If (Me.IsConfigManagerUserConfigNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeCpuStatus() As Boolean
		If (Me.IsCpuStatusNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeCurrentClockSpeed() As Boolean
		If (Me.IsCurrentClockSpeedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeCurrentVoltage() As Boolean
		If (Me.IsCurrentVoltageNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeDataWidth() As Boolean
		If (Me.IsDataWidthNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeErrorCleared() As Boolean
		If (Me.IsErrorClearedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeExtClock() As Boolean
		If (Me.IsExtClockNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeFamily() As Boolean
		If (Me.IsFamilyNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	'Wandelt eine WMI-Datum-Zeit-Zeichenfolge in ein DateTime-Objekt um
	Public Shared Function ToDateTime(ByVal dmtfDate As String) As DateTime
		' Every field starts from DateTime.MinValue. A field written as asterisks therefore keeps
		' year 1, month 1 or day 1, or 0 for hour, minute and second.
		Dim initializer As DateTime = DateTime.MinValue
		Dim year As Integer = initializer.Year
		Dim month As Integer = initializer.Month
		Dim day As Integer = initializer.Day
		Dim hour As Integer = initializer.Hour
		Dim minute As Integer = initializer.Minute
		Dim second As Integer = initializer.Second
		Dim ticks As Long = 0
		Dim dmtf As String = dmtfDate
		Dim dateResult As DateTime = DateTime.MinValue
		Dim tempString As String = String.Empty
		' Null and empty input both raise ArgumentOutOfRangeException rather than
		' ArgumentNullException, so callers only need to catch one exception type for any bad
		' input.
		If (dmtf Is Nothing) Then
			Throw New ArgumentOutOfRangeException
		End If
		If (dmtf.Length = 0) Then
			Throw New ArgumentOutOfRangeException
		End If
		' A DMTF string is exactly 25 characters. Positions 0-13 hold yyyymmddHHMMSS, 14 is the
		' dot, 15-20 hold microseconds, 21 is the sign and 22-24 hold the UTC offset in minutes.
		' Any other length is rejected before parsing starts.
		If (dmtf.Length <> 25) Then
			Throw New ArgumentOutOfRangeException
		End If
		Try 
			tempString = dmtf.Substring(0, 4)
			If (("****" <> tempString) = true) Then
				year = Int32.Parse(tempString)
			End If
			tempString = dmtf.Substring(4, 2)
			If (("**" <> tempString) = true) Then
				month = Int32.Parse(tempString)
			End If
			tempString = dmtf.Substring(6, 2)
			If (("**" <> tempString) = true) Then
				day = Int32.Parse(tempString)
			End If
			tempString = dmtf.Substring(8, 2)
			If (("**" <> tempString) = true) Then
				hour = Int32.Parse(tempString)
			End If
			tempString = dmtf.Substring(10, 2)
			If (("**" <> tempString) = true) Then
				minute = Int32.Parse(tempString)
			End If
			tempString = dmtf.Substring(12, 2)
			If (("**" <> tempString) = true) Then
				second = Int32.Parse(tempString)
			End If
			' Character 14, the dot, is skipped. The six microsecond digits times 10 give ticks,
			' so 123456 becomes 1234560 ticks, or 0.123456 seconds.
			tempString = dmtf.Substring(15, 6)
			If (("******" <> tempString) = true) Then
				ticks = (Int64.Parse(tempString) * 10)
			End If
			' Int32.Parse accepts a leading minus, so a field such as "-5" parses. This check
			' turns any negative field into a range error.
			If (((((((year < 0)  _
						OrElse (month < 0))  _
						OrElse (day < 0))  _
						OrElse (hour < 0))  _
						OrElse (minute < 0))  _
						OrElse (second < 0))  _
						OrElse (ticks < 0)) Then
				Throw New ArgumentOutOfRangeException
			End If
		Catch e As Exception
			' Every failure inside the block is rethrown as ArgumentOutOfRangeException with the
			' original message, including the explicit range check above. The caller never sees a
			' FormatException.
			Throw New ArgumentOutOfRangeException(Nothing, e.Message)
		End Try
		' This runs outside the Try, so an impossible field such as month 13 or hour 25 raises
		' DateTime's own ArgumentOutOfRangeException without the wrapped message.
		dateResult = New DateTime(year, month, day, hour, minute, second, 0)
		' The fraction is added as ticks after construction because the constructor only takes
		' whole milliseconds.
		dateResult = dateResult.AddTicks(ticks)
		' The offset is taken for the parsed instant, not for now, so daylight saving applies as
		' it did at that date.
		Dim tickOffset As System.TimeSpan = TimeZone.CurrentTimeZone.GetUtcOffset(dateResult)
		Dim OffsetMins As Integer = 0
		Dim OffsetToBeAdjusted As Integer = 0
		' 600000000 ticks are one minute, so this is the local UTC offset in minutes. For example,
		' 72000000000 ticks give 120.
		Dim UTCOffset As Long = CLng((tickOffset.Ticks / 600000000))
		tempString = dmtf.Substring(22, 3)
		If (Not (tempString = "***")) Then
			' The sign at position 21 is included, so a suffix of "-300" parses to -300 and "+060"
			' parses to 60.
			tempString = dmtf.Substring(21, 4)
			Try 
				OffsetMins = Int32.Parse(tempString)
			Catch e As Exception
				Throw New ArgumentOutOfRangeException(Nothing, e.Message)
			End Try
			' Shifts the time from the offset in the string to this machine's offset. With a
			' string offset of +060 and a local offset of 120, OffsetToBeAdjusted is 60 and 60
			' minutes are added, so the result is local time.
			OffsetToBeAdjusted = CInt((UTCOffset - OffsetMins))
			dateResult = dateResult.AddMinutes(CDbl(OffsetToBeAdjusted))
		End If
		Return dateResult
	End Function
	
	'Wandelt ein DateTime-Objekt in eine WMI-Datum-Zeit-Zeichenfolge um
	Public Shared Function ToDmtfDateTime(ByVal [date] As DateTime) As String
		' Produces the 25-character form that ToDateTime reads back, with the machine's local
		' offset for that date written into the last four characters.
		Dim utcString As String = String.Empty
		Dim tickOffset As System.TimeSpan = TimeZone.CurrentTimeZone.GetUtcOffset([date])
		Dim OffsetMins As Long = CLng((tickOffset.Ticks / 600000000))
		Dim tempString As String
		' The offset field holds only three digits. An offset beyond 999 minutes is written as UTC
		' with "+000", and the date is converted to UTC first so the instant stays correct.
		If (Math.Abs(OffsetMins) > 999) Then
			[date] = [date].ToUniversalTime
			utcString = "+000"
		Else
			If (tickOffset.Ticks >= 0) Then
				' For a non-negative offset the minutes are padded to three digits, so +60 minutes
				' gives "+060" and +330 gives "+330".
				utcString = ("+" + CType(CLng((tickOffset.Ticks / 600000000)),String).PadLeft(3, ChrW(48)))
			Else
				' The minus sign is taken off the number and put back in front of the padded
				' digits, so -300 gives "-300" and -60 gives "-060".
				tempString = OffsetMins.ToString
				utcString = ("-" + tempString.Substring(1, (tempString.Length - 1)).PadLeft(3, ChrW(48)))
			End If
		End If
		Dim dmtfDateTime As String = [date].Year.ToString.PadLeft(4, ChrW(48))
		dmtfDateTime = (dmtfDateTime + [date].Month.ToString.PadLeft(2, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + [date].Day.ToString.PadLeft(2, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + [date].Hour.ToString.PadLeft(2, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + [date].Minute.ToString.PadLeft(2, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + [date].Second.ToString.PadLeft(2, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + ".")
		' This is the same instant with the sub-second part dropped, so the difference below is
		' only the fraction of a second.
		Dim initializer As DateTime = New DateTime([date].Year, [date].Month, [date].Day, [date].Hour, [date].Minute, [date].Second, 0)
		' Ticks times 1000 divided by 10000 equals ticks divided by 10, which is microseconds. For
		' example, 1234567 ticks give 123456.7, which CLng rounds to 123457.
		Dim microsec As Long = CLng(((([date].Ticks - initializer.Ticks) * 1000)  _
					/ 10000))
		tempString = microsec.ToString
		' At most six digits are kept so the microsecond field stays six characters long.
		If (tempString.Length > 6) Then
			tempString = tempString.Substring(0, 6)
		End If
		' Short values are left-padded, so 42 microseconds become "000042".
		dmtfDateTime = (dmtfDateTime + tempString.PadLeft(6, ChrW(48)))
		dmtfDateTime = (dmtfDateTime + utcString)
		Return dmtfDateTime
	End Function
	
	''' <summary>
	''' InstallDate falls back to DateTime.MinValue. Only this method lets the designer tell a
	''' missing date from a real one.
	''' </summary>
	Private Function ShouldSerializeInstallDate() As Boolean
		If (Me.IsInstallDateNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeL2CacheSize() As Boolean
		If (Me.IsL2CacheSizeNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeL2CacheSpeed() As Boolean
		If (Me.IsL2CacheSpeedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeL3CacheSize() As Boolean
		If (Me.IsL3CacheSizeNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeL3CacheSpeed() As Boolean
		If (Me.IsL3CacheSpeedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeLastErrorCode() As Boolean
		If (Me.IsLastErrorCodeNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeLevel() As Boolean
		If (Me.IsLevelNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeLoadPercentage() As Boolean
		If (Me.IsLoadPercentageNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeMaxClockSpeed() As Boolean
		If (Me.IsMaxClockSpeedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeNumberOfCores() As Boolean
		If (Me.IsNumberOfCoresNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeNumberOfLogicalProcessors() As Boolean
		If (Me.IsNumberOfLogicalProcessorsNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializePowerManagementSupported() As Boolean
		If (Me.IsPowerManagementSupportedNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeProcessorType() As Boolean
		If (Me.IsProcessorTypeNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeRevision() As Boolean
		If (Me.IsRevisionNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeSecondLevelAddressTranslationExtensions() As Boolean
		If (Me.IsSecondLevelAddressTranslationExtensionsNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeStatusInfo() As Boolean
		If (Me.IsStatusInfoNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeUpgradeMethod() As Boolean
		If (Me.IsUpgradeMethodNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeVirtualizationFirmwareEnabled() As Boolean
		If (Me.IsVirtualizationFirmwareEnabledNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeVMMonitorModeExtensions() As Boolean
		If (Me.IsVMMonitorModeExtensionsNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	Private Function ShouldSerializeVoltageCaps() As Boolean
		If (Me.IsVoltageCapsNull = false) Then
			Return true
		End If
		Return false
	End Function
	
	'Aktuelle Änderungen sichern
	<Browsable(true)>  _
	Public Sub CommitObject()
		If (isEmbedded = false) Then
			' Put writes the bound object's current property values back to WMI. For an embedded
			' object nothing is written and no error is raised.
			privateLateBoundObject.Put
		End If
	End Sub
	
	'Aktuelle Änderungen sichern und dabei putoptions-Klasse angeben
	<Browsable(true)>  _
	Public Sub CommitObject(ByVal putOptions As System.Management.PutOptions)
		If (isEmbedded = false) Then
			' This works like CommitObject, but the caller's PutOptions control how the write is
			' done.
			privateLateBoundObject.Put(putOptions)
		End If
	End Sub
	
	Private Sub Initialize()
		' This runs first in every constructor, so each instance starts non-embedded with
		' AutoCommit true. The ManagementBaseObject constructor sets isEmbedded afterwards.
		AutoCommitProp = true
		isEmbedded = false
	End Sub
	
	Private Shared Function ConstructPath(ByVal keyDeviceID As String) As String
		Dim strPath As String = "ROOT\CIMV2:Win32_Processor"
		' The DeviceID is put in double quotes after ".DeviceID=", so "CPU1" ends as
		' .DeviceID="CPU1".
		strPath = (strPath + String.Concat(".DeviceID=", String.Concat("""", keyDeviceID & """")))
		Return strPath
	End Function
	
	Private Sub InitializeObject(ByVal mgmtScope As System.Management.ManagementScope, ByVal path As System.Management.ManagementPath, ByVal getOptions As System.Management.ObjectGetOptions)
		Initialize
		' The class is checked before binding. A Nothing path skips the check and leaves the
		' object unbound.
		If ((path IsNot Nothing)  _
					AndAlso (CheckIfProperClass(mgmtScope, path, getOptions) <> true)) Then
			Throw New System.ArgumentException("Der Klassenname stimmt nicht überein.")
		End If
		' The caller's scope is used exactly as given. A Nothing scope here is not replaced by
		' StaticScope.
		privateLateBoundObject = New System.Management.ManagementObject(mgmtScope, path, getOptions)
		privateSystemProperties = New ManagementSystemProperties(PrivateLateBoundObject)
		curObj = PrivateLateBoundObject
	End Sub
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances() As ProcessorCollection
		' This overload and those below all lead to one of the two worker overloads, with Nothing
		' for every argument left out.
		Return Processor.GetInstances(Nothing, Nothing, Nothing)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal condition As String) As ProcessorCollection
		Return Processor.GetInstances(Nothing, condition, Nothing)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal selectedProperties As String()) As ProcessorCollection
		Return Processor.GetInstances(Nothing, Nothing, selectedProperties)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal condition As String, ByVal selectedProperties As String()) As ProcessorCollection
		Return Processor.GetInstances(Nothing, condition, selectedProperties)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal mgmtScope As System.Management.ManagementScope, ByVal enumOptions As System.Management.EnumerationOptions) As ProcessorCollection
		' The scope is chosen in this order: the argument, then StaticScope, then a new local
		' scope on root\CIMV2. WMI namespace names ignore case, so this is the same namespace as
		' ROOT\CIMV2.
		If (mgmtScope Is Nothing) Then
			If (statMgmtScope Is Nothing) Then
				mgmtScope = New ManagementScope
				mgmtScope.Path.NamespacePath = "root\CIMV2"
			Else
				mgmtScope = statMgmtScope
			End If
		End If
		Dim pathObj As System.Management.ManagementPath = New System.Management.ManagementPath
		pathObj.ClassName = "Win32_Processor"
		pathObj.NamespacePath = "root\CIMV2"
		Dim clsObject As New System.Management.ManagementClass(mgmtScope, pathObj, Nothing)
		If (enumOptions Is Nothing) Then
			' Default options set EnsureLocatable, so every returned object carries a path usable
			' for Put, Delete and method calls. Options passed by the caller are used unchanged.
			enumOptions = New System.Management.EnumerationOptions
			enumOptions.EnsureLocatable = true
		End If
		' ProcessorCollection wraps the result and builds a Processor for each object only when it
		' is read.
		Return New ProcessorCollection(clsObject.GetInstances(enumOptions))
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal mgmtScope As System.Management.ManagementScope, ByVal condition As String) As ProcessorCollection
		Return Processor.GetInstances(mgmtScope, condition, Nothing)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal mgmtScope As System.Management.ManagementScope, ByVal selectedProperties As String()) As ProcessorCollection
		Return Processor.GetInstances(mgmtScope, Nothing, selectedProperties)
	End Function
	
	'Def. von GetInstances Enumerator
	Public Shared Function GetInstances(ByVal mgmtScope As System.Management.ManagementScope, ByVal condition As String, ByVal selectedProperties As String()) As ProcessorCollection
		' The scope is resolved in the same order as in the other worker overload.
		If (mgmtScope Is Nothing) Then
			If (statMgmtScope Is Nothing) Then
				mgmtScope = New ManagementScope
				mgmtScope.Path.NamespacePath = "root\CIMV2"
			Else
				mgmtScope = statMgmtScope
			End If
		End If
		' The condition is the WHERE text without the keyword, and selectedProperties limits the
		' returned columns. Nothing for either means no filter or all properties.
		Dim ObjectSearcher As System.Management.ManagementObjectSearcher = New System.Management.ManagementObjectSearcher(mgmtScope, New System.Management.SelectQuery("Win32_Processor", condition, selectedProperties))
		Dim enumOptions As System.Management.EnumerationOptions = New System.Management.EnumerationOptions
		' This overload builds its own options, so EnsureLocatable is always true here.
		enumOptions.EnsureLocatable = true
		ObjectSearcher.Options = enumOptions
		Return New ProcessorCollection(ObjectSearcher.Get)
	End Function
	
	'Def. des weitergebenen Objektes
	<Browsable(true)>  _
	Public Shared Function CreateInstance() As Processor
		Dim mgmtScope As System.Management.ManagementScope = Nothing
		' The scope comes from StaticScope or a new local scope. The constructors never use
		' StaticScope.
		If (statMgmtScope Is Nothing) Then
			mgmtScope = New ManagementScope
			mgmtScope.Path.NamespacePath = CreatedWmiNamespace
		Else
			mgmtScope = statMgmtScope
		End If
		Dim mgmtPath As System.Management.ManagementPath = New System.Management.ManagementPath(CreatedClassName)
		Dim tmpMgmtClass As System.Management.ManagementClass = New System.Management.ManagementClass(mgmtScope, mgmtPath, Nothing)
		' The new instance exists only in memory until CommitObject puts it. It reports class
		' Win32_Processor, so the class check passes.
		Return New Processor(tmpMgmtClass.CreateInstance)
	End Function
	
	'Def. der löschaktion für diese klasse
	<Browsable(true)>  _
	Public Sub Delete()
		' This removes the instance from WMI itself, not just this wrapper.
		PrivateLateBoundObject.Delete
	End Sub
	
	'Def. von Reset-Methode, die als Member der Klasse Win32_Processor aufgerufen wird
	' MIT oder OHNE parameter.
	Public Function Reset() As UInteger
		' An embedded object returns 0 without calling WMI, so a return of 0 does not prove the
		' method ran.
		If (isEmbedded = false) Then
			Dim inParams As System.Management.ManagementBaseObject = Nothing
			' Reset takes no input parameters, so Nothing is passed.
			Dim outParams As System.Management.ManagementBaseObject = PrivateLateBoundObject.InvokeMethod("Reset", inParams, Nothing)
			' ReturnValue is the status code of the WMI method, converted to UInteger.
			Return System.Convert.ToUInt32(outParams.Properties("ReturnValue").Value)
		Else
			Return System.Convert.ToUInt32(0)
		End If
	End Function
	
	'Def. von SetPowerState-Methode, die als Member der Klasse Win32_Processor aufgerufen wird
	' MIT oder OHNE parameter.
	Public Function SetPowerState(ByVal PowerState As UInt16, ByVal Time As DateTime) As UInteger
		' An embedded object returns 0 without calling WMI, just as Reset does.
		If (isEmbedded = false) Then
			Dim inParams As System.Management.ManagementBaseObject = Nothing
			' GetMethodParameters returns a parameter object with the shape the method expects,
			' and the two inputs are filled into it.
			inParams = PrivateLateBoundObject.GetMethodParameters("SetPowerState")
			inParams("PowerState") = PowerState
			' The time is sent as a DMTF string with this machine's local offset for that date.
			inParams("Time") = ToDmtfDateTime(Time)
			Dim outParams As System.Management.ManagementBaseObject = PrivateLateBoundObject.InvokeMethod("SetPowerState", inParams, Nothing)
			Return System.Convert.ToUInt32(outParams.Properties("ReturnValue").Value)
		Else
			Return System.Convert.ToUInt32(0)
		End If
	End Function
	
	''' <summary>
	''' The collection wraps the WMI result unchanged. Nothing is converted to Processor until it is
	''' enumerated or copied.
	''' </summary>
	Public Class ProcessorCollection
		Implements System.Collections.ICollection
		
		Private privColObj As System.Management.ManagementObjectCollection
		
		Public Sub New(ByVal objCollection As System.Management.ManagementObjectCollection)
			MyBase.New
			privColObj = objCollection
		End Sub
		
		Public Overridable ReadOnly Property Count() As Integer Implements ICollection.Count
			Get
				Return privColObj.Count
			End Get
		End Property
		
		Public Overridable ReadOnly Property IsSynchronized() As Boolean Implements ICollection.IsSynchronized
			Get
				Return privColObj.IsSynchronized
			End Get
		End Property
		
		Public Overridable ReadOnly Property SyncRoot() As Object Implements ICollection.SyncRoot
			Get
				' The wrapper itself is returned, not the inner collection's root, so locking on
				' it does not lock the WMI collection.
				Return Me
			End Get
		End Property
		
		Public Overridable Sub CopyTo(ByVal array As System.Array, ByVal index As Integer) Implements ICollection.CopyTo
			' The target array must accept Processor values, such as an Object array. The WMI
			' objects copied in first are then replaced in place by wrappers.
			privColObj.CopyTo(array, index)
			Dim nCtr As Integer
			For nCtr = index To index + privColObj.Count - 1
				array.SetValue(New Processor(CType(array.GetValue(nCtr),System.Management.ManagementObject)), nCtr)
			Next
		End Sub
		
		Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements IEnumerable.GetEnumerator
			Return New ProcessorEnumerator(privColObj.GetEnumerator)
		End Function
		
		''' <summary>
		''' This enumerator forwards to the WMI enumerator and wraps each item on read.
		''' </summary>
		Public Class ProcessorEnumerator
			Implements System.Collections.IEnumerator
			
			Private privObjEnum As System.Management.ManagementObjectCollection.ManagementObjectEnumerator
			
			Public Sub New(ByVal objEnum As System.Management.ManagementObjectCollection.ManagementObjectEnumerator)
				MyBase.New
				privObjEnum = objEnum
			End Sub
			
			Public Overridable ReadOnly Property Current() As Object Implements IEnumerator.Current
				Get
					' Each read of Current builds a new Processor. Two reads at the same position
					' give two distinct wrappers over the same WMI object.
					Return New Processor(CType(privObjEnum.Current,System.Management.ManagementObject))
				End Get
			End Property
			
			Public Overridable Function MoveNext() As Boolean Implements IEnumerator.MoveNext
				Return privObjEnum.MoveNext
			End Function
			
			Public Overridable Sub Reset() Implements IEnumerator.Reset
				privObjEnum.Reset
			End Sub
		End Class
	End Class
	
	'Typkonverter für WMI-Werte
	Public Class WMIValueTypeConverter
		Inherits System.ComponentModel.TypeConverter
		
		''' <summary>
		''' The converter forwards everything to the default converter of the property's own type.
		''' Only ConvertTo changes the result, so nulls display as blank or NULL_ENUM_VALUE.
		''' </summary>
		Private baseConverter As System.ComponentModel.TypeConverter
		
		Private baseType As System.Type
		
		''' <summary>
		''' The component model passes the property type to this constructor when it builds a
		''' converter named by TypeConverterAttribute. baseType is then, for example, UShort,
		''' Boolean or ArchitectureValues.
		''' </summary>
		Public Sub New(ByVal inBaseType As System.Type)
			MyBase.New
			Me.baseConverter = System.ComponentModel.TypeDescriptor.GetConverter(inBaseType)
			Me.baseType = inBaseType
		End Sub
		
		Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal srcType As System.Type) As Boolean
			Return Me.baseConverter.CanConvertFrom(context, srcType)
		End Function
		
		Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
			Return Me.baseConverter.CanConvertTo(context, destinationType)
		End Function
		
		Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
			Return Me.baseConverter.ConvertFrom(context, culture, value)
		End Function
		
		Public Overrides Function CreateInstance(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal dictionary As System.Collections.IDictionary) As Object
			Return Me.baseConverter.CreateInstance(context, dictionary)
		End Function
		
		Public Overrides Function GetCreateInstanceSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			Return Me.baseConverter.GetCreateInstanceSupported(context)
		End Function
		
		Public Overrides Function GetProperties(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal value As Object, ByVal attributeVar() As System.Attribute) As System.ComponentModel.PropertyDescriptorCollection
			Return Me.baseConverter.GetProperties(context, value, attributeVar)
		End Function
		
		Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			Return Me.baseConverter.GetPropertiesSupported(context)
		End Function
		
		Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
			Return Me.baseConverter.GetStandardValues(context)
		End Function
		
		Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			Return Me.baseConverter.GetStandardValuesExclusive(context)
		End Function
		
		Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
			Return Me.baseConverter.GetStandardValuesSupported(context)
		End Function
		
		Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
			' Enum properties take this branch. A WMI null shows as the text NULL_ENUM_VALUE
			' instead of whatever member shares the sentinel's number.
			If (Me.baseType.BaseType Is GetType(System.Enum)) Then
				' A value that is already of the target type is handed back unchanged, without
				' going through the base converter.
				If (value.GetType Is destinationType) Then
					Return value
				End If
				If ((value Is Nothing)  _
							AndAlso (context IsNot Nothing)  _
							AndAlso (context.PropertyDescriptor.ShouldSerializeValue(context.Instance) = false)) Then
					' This applies only when the property's ShouldSerialize method reports false,
					' which in this class means the WMI value is null.
					Return "NULL_ENUM_VALUE"
				End If
				Return Me.baseConverter.ConvertTo(context, culture, value, destinationType)
			End If
			' The base type of Boolean is ValueType, so this branch catches exactly the Boolean
			' properties.
			If ((Me.baseType Is GetType(Boolean))  _
						AndAlso Me.baseType.BaseType Is GetType(System.ValueType)) Then
				If ((value Is Nothing)  _
							AndAlso (context IsNot Nothing)  _
							AndAlso (context.PropertyDescriptor.ShouldSerializeValue(context.Instance) = false)) Then
					Return ""
				End If
				Return Me.baseConverter.ConvertTo(context, culture, value, destinationType)
			End If
			' For all other types, such as UShort and UInteger, a null WMI value displays as an
			' empty string instead of the 0 fallback. For example, a missing CurrentClockSpeed
			' shows blank rather than 0. This depends on the matching ShouldSerialize method
			' existing.
			If ((context IsNot Nothing)  _
						AndAlso (context.PropertyDescriptor.ShouldSerializeValue(context.Instance) = false)) Then
				Return ""
			End If
			Return Me.baseConverter.ConvertTo(context, culture, value, destinationType)
		End Function
	End Class
	
	'Systemeigenschaften des eingebetteten WMI-Objekts
	<TypeConverterAttribute(GetType(System.ComponentModel.ExpandableObjectConverter))>  _
	Public Class ManagementSystemProperties
		
		''' <summary>
		''' This reads the double-underscore WMI system properties of the same object the Processor
		''' wraps. The ExpandableObjectConverter lets a property grid expand it.
		''' </summary>
		Private PrivateLateBoundObject As System.Management.ManagementBaseObject
		
		Public Sub New(ByVal ManagedObject As System.Management.ManagementBaseObject)
			MyBase.New
			PrivateLateBoundObject = ManagedObject
		End Sub
		
		<Browsable(true)>  _
		Public ReadOnly Property [GENUS]() As Integer
			Get
				Return CType(PrivateLateBoundObject("__GENUS"),Integer)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property [CLASS]() As String
			Get
				Return CType(PrivateLateBoundObject("__CLASS"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property SUPERCLASS() As String
			Get
				Return CType(PrivateLateBoundObject("__SUPERCLASS"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property DYNASTY() As String
			Get
				Return CType(PrivateLateBoundObject("__DYNASTY"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property RELPATH() As String
			Get
				Return CType(PrivateLateBoundObject("__RELPATH"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property PROPERTY_COUNT() As Integer
			Get
				Return CType(PrivateLateBoundObject("__PROPERTY_COUNT"),Integer)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property DERIVATION() As String()
			Get
				' This is the ancestor list that CheckIfProperClass searches when the class name
				' itself does not match.
				Return CType(PrivateLateBoundObject("__DERIVATION"),String())
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property SERVER() As String
			Get
				Return CType(PrivateLateBoundObject("__SERVER"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property [NAMESPACE]() As String
			Get
				Return CType(PrivateLateBoundObject("__NAMESPACE"),String)
			End Get
		End Property
		
		<Browsable(true)>  _
		Public ReadOnly Property PATH() As String
			Get
				Return CType(PrivateLateBoundObject("__PATH"),String)
			End Get
		End Property
	End Class
	
	'
	' Deklarationen von Enumerationen auf Klassenebene für Eigenschaften mit Wertezuordnung
	'So werden Aufzählungen für die zuzuordnenden
	'Eigenschaftswerte (ValueMap) definiert usw.
	'Diese enumerationen helfen Ihnen bei der Codierung,
	'da Sie die eigenschaftswerte nicht hart in die Anwendung
	'eincoden müssen.
	'Ein weiterer Vorteil ist, dass diese Aufzählung integrierte
	'Hilfe bietet, wenn Sie Eigenschaften Ihre Programmierarbeit
	'verwenden
	Public Enum ArchitectureValues
		
		'Die "Architecture"-Eigenschaft gibt die von dieser Plattform verwendete Prozessorarchitektur an. Die Eigenschaft gibt einen der folgenden       ganzzahligen Werte zurück:
		'0 - x86 
		'1 - MIPS 
		'2 - Alpha 
		'3 - PowerPC 
		'6 - ia64 
		'9 - x64 
		X86 = 0
		
		MIPS = 1
		
		Alpha = 2
		
		PowerPC = 3
		
		Ia64 = 6
		
		X64 = 9
		
		''' <summary>
		''' 10 lies outside the listed codes, and Architecture returns it for a WMI null.
		''' </summary>
		NULL_ENUM_VALUE = 10
	End Enum
	
	'<summary>
	'    <para>Die Verfügbarkeit und der Status des Geräts. Die Eigenschaft "Availability" gibt z. B. an, dass das Gerät aktiv ist und sich nicht im Energiesparmodus (Wert=3) befindet. Die Energiesparmodi sind wie folgt definiert: Der Wert 13 ("Energiesparmodus - Unbekannt") gibt an, dass sich das Gerät im Energiesparmodus befindet, aber der genaue Status unbekannt ist; 14 ("Niedriger Energiestatus") gibt an, dass sich das Gerät im Energiesparmodus befindet, aber noch funktioniert und die Leistung verringert ist; 15 ("Standby") gibt an, dass das Gerät nicht funktioniert, aber schnell reaktiviert werden kann; 17 ("Warnung") gibt an, dass sich das Gerät sowohl in einem Warnungs- als auch in einem Energiesparmodus befindet.</para>
	'</summary>
	Public Enum AvailabilityValues
		
		Andere = 1
		
		Unbekannt = 2
		
		Wird_ausgeführt_kein_Energiesparmodus = 3
		
		Warnung = 4
		
		Wird_getestet = 5
		
		Nicht_anwendbar = 6
		
		Ausschalten = 7
		
		Offline = 8
		
		Außer_Betrieb = 9
		
		Heruntergestuft = 10
		
		Nicht_installiert = 11
		
		Installationsfehler = 12
		
		Energiesparmodus_Unbekannt = 13
		
		Energiesparmodus_Niedriger_Energiestatus = 14
		
		Energiesparmodus_Standby = 15
		
		Energiezyklus = 16
		
		Energiesparmodus_Warnung = 17
		
		Angehalten = 18
		
		Nicht_bereit = 19
		
		Nicht_konfiguriert = 20
		
		Ruhe = 21
		
		''' <summary>
		''' Availability returns this for a WMI null. No real state has the value 0.
		''' </summary>
		NULL_ENUM_VALUE = 0
	End Enum
	
	''' <summary>
	''' Values are cast straight from the WMI integer, so only the numbers count. A code above 31
	''' comes back unnamed.
	''' </summary>
	Public Enum ConfigManagerErrorCodeValues
		
		'Gibt den Fehlercode des Win32-Konfigurations-Managers an. Die folgenden Werte können zurückgegeben werden: 
		'0	Dieses Gerät funktioniert ordnungsgemäß. 
		'1	Das Gerät funktioniert einwandfrei. 
		'2	Der Treiber für dieses Gerät konnte nicht geladen werden. 
		'3	Der Treiber für dieses Gerät ist entweder beschädigt, oder es stehen nicht genügend Arbeitsspeicher oder andere Ressourcen zur Verfügung. 
		'4	Dieses Gerät funktioniert nicht ordnungsgemäß. Eventuell ist einer der Treiber oder die Registrierung beschädigt. 
		'5	Der Treiber für dieses Gerät erfordert eine Ressource, die Windows nicht verwalten kann. 
		'6	Die Startkonfiguration dieses Geräts verursacht Konflikte mit anderen Geräten. 
		'7	Filterung nicht möglich. 
		'8	Das Treiberladegerät für dieses Gerät ist nicht vorhanden. 
		'9	Dieses Gerät funktioniert nicht ordnungsgemäß, da die steuernde Firmware die Ressourcen für das Gerät falsch angibt. 
		'10	Das Gerät kann nicht gestartet werden. 
		'11	Das Gerät ist fehlgeschlagen. 
		'12	Dieses Gerät kann keine ausreichenden freien Ressourcen finden, die verwendet werden können. 
		'13	Die Ressourcen des Geräts können nicht verifiziert werden. 
		'14	Sie müssen den Computer neu starten, damit dieses Gerät ordnungsgemäß funktioniert. 
		'15	Das Gerät funktioniert nicht richtig, da beim erneuten Auflisten möglicherweise ein Fehler aufgetreten ist. 
		'16	Es konnten nicht alle Ressourcen identifiziert werden, die das Gerät verwendet. 
		'17	Dieses Gerät fordert einen unbekannten Ressourcentyp an. 
		'18	Die Treiber für dieses Gerät müssen erneut installiert werden. 
		'19	Die Registrierung ist eventuell beschädigt. 
		'20	Fehler beim Verwenden des VxD-Ladeprogramms. 
		'21	Systemfehler: Versuchen Sie, den Treiber für dieses Gerät zu ändern. Falls dies nicht funktioniert, finden Sie weitere Informationen in der Hardwaredokumentation. Das Gerät wird entfernt. 
		'22	Das Gerät wurde deaktiviert. 
		'23	Systemfehler: Versuchen Sie, den Treiber für dieses Gerät zu ändern. Falls dies nicht funktioniert, finden Sie weitere Informationen in der Hardwaredokumentation. 
		'24	Dieses Gerät ist entweder nicht vorhanden, funktioniert nicht ordnungsgemäß, oder es wurden nicht alle Treiber installiert. 
		'25	Das Gerät wird eingerichtet. 
		'26	Das Gerät wird eingerichtet. 
		'27	Das Gerät hat keine gültige Protokollkonfiguration. 
		'28	Die Treiber für dieses Gerät wurden nicht installiert. 
		'29	Dieses Gerät funktioniert nicht ordnungsgemäß, da die Firmware des Geräts die erforderlichen Ressourcen nicht zur Verfügung stellt. 
		'30	Dieses Gerät greift auf eine Interruptanforderung (IRQ) zu, die bereits von einem anderen Gerät verwendet wird. 
		'31	Das Gerät funktioniert nicht ordnungsgemäß, da Windows die für das Gerät erforderlichen Treiber nicht laden kann.
		Das_Gerät_funktioniert_einwandfrei_ = 0
		
		Das_Gerät_ist_nicht_richtig_konfiguriert_ = 1
		
		Der_Treiber_für_dieses_Gerät_konnte_nicht_geladen_werden_ = 2
		
		Der_Treiber_für_dieses_Gerät_ist_entweder_beschädigt_oder_es_stehen_nicht_genügend_Arbeitsspeicher_oder_andere_Ressourcen_zur_Verfügung_ = 3
		
		Dieses_Gerät_funktioniert_nicht_ordnungsgemäß_Eventuell_ist_einer_der_Treiber_oder_die_Registrierung_beschädigt_ = 4
		
		Der_Treiber_für_dieses_Gerät_erfordert_eine_Ressource_die_Windows_nicht_verwalten_kann_ = 5
		
		Die_Startkonfiguration_dieses_Geräts_verursacht_Konflikte_mit_anderen_Geräten_ = 6
		
		Filtervorgang_fehlgeschlagen_ = 7
		
		Das_Treiberladegerät_für_dieses_Gerät_ist_nicht_vorhanden_ = 8
		
		Dieses_Gerät_funktioniert_nicht_ordnungsgemäß_da_die_steuernde_Firmware_die_Ressourcen_für_das_Gerät_falsch_angibt_ = 9
		
		Das_Gerät_kann_nicht_gestartet_werden_ = 10
		
		Das_Gerät_ist_fehlgeschlagen_ = 11
		
		Dieses_Gerät_kann_keine_ausreichenden_freien_Ressourcen_finden_die_verwendet_werden_können_ = 12
		
		Die_Ressourcen_des_Geräts_können_nicht_verifiziert_werden_ = 13
		
		Sie_müssen_den_Computer_neu_starten_damit_dieses_Gerät_ordnungsgemäß_funktioniert_ = 14
		
		Das_Gerät_funktioniert_nicht_richtig_da_beim_erneuten_Auflisten_möglicherweise_ein_Fehler_aufgetreten_ist_ = 15
		
		Es_konnten_nicht_alle_Ressourcen_identifiziert_werden_die_das_Gerät_verwendet_ = 16
		
		Dieses_Gerät_fordert_einen_unbekannten_Ressourcentyp_an_ = 17
		
		Die_Treiber_für_dieses_Gerät_müssen_erneut_installiert_werden_ = 18
		
		Fehler_beim_Verwenden_des_VxD_Ladeprogramms_ = 19
		
		Die_Registrierung_ist_eventuell_beschädigt_ = 20
		
		Systemfehler_Versuchen_Sie_den_Treiber_für_dieses_Gerät_zu_ändern_Falls_dies_nicht_funktioniert_finden_Sie_weitere_Informationen_in_der_Hardwaredokumentation_Das_Gerät_wird_entfernt_ = 21
		
		Das_Gerät_wurde_deaktiviert_ = 22
		
		Systemfehler_Versuchen_Sie_den_Treiber_für_dieses_Gerät_zu_ändern_Falls_dies_nicht_funktioniert_finden_Sie_weitere_Informationen_in_der_Hardwaredokumentation_ = 23
		
		Dieses_Gerät_ist_entweder_nicht_vorhanden_funktioniert_nicht_ordnungsgemäß_oder_es_wurden_nicht_alle_Treiber_installiert_ = 24
		
		Das_Gerät_wird_eingerichtet_ = 25
		
		''' <summary>
		''' Two members share the same text, so this name carries a trailing 0 to stay unique. 25
		''' and 26 are still distinct codes.
		''' </summary>
		Das_Gerät_wird_eingerichtet_0 = 26
		
		Das_Gerät_hat_keine_gültige_Protokollkonfiguration_ = 27
		
		Die_Treiber_für_dieses_Gerät_wurden_nicht_installiert_ = 28
		
		Dieses_Gerät_funktioniert_nicht_ordnungsgemäß_da_die_Firmware_des_Geräts_die_erforderlichen_Ressourcen_nicht_zur_Verfügung_stellt_ = 29
		
		Dieses_Gerät_greift_auf_eine_Interruptanforderung_IRQ_zu_die_bereits_von_einem_anderen_Gerät_verwendet_wird_ = 30
		
		Das_Gerät_funktioniert_nicht_ordnungsgemäß_da_Windows_die_für_das_Gerät_erforderlichen_Treiber_nicht_laden_kann_ = 31
		
		''' <summary>
		''' ConfigManagerErrorCode returns this for a WMI null.
		''' </summary>
		NULL_ENUM_VALUE = 32
	End Enum
	
	'<summary>
	'    <para>Die Eigenschaft "CpuStatus" gibt den aktuellen Status des Prozessors an. Änderungen ergeben sich aus der Verwendung, nicht aus dem physikalischen Zustand des Prozessors.</para>
	'</summary>
	Public Enum CpuStatusValues
		
		Unbekannt = 0
		
		CPU_aktiviert = 1
		
		CPU_vom_Benutzer_über_das_BIOS_Setup_deaktiviert = 2
		
		Vom_BIOS_deaktivierte_CPU_POST_Fehler_ = 3
		
		CPU_im_Leerlauf = 4
		
		Reserviert = 5
		
		''' <summary>
		''' This name carries a trailing 0 to stay apart from Reserviert. 5 and 6 are distinct
		''' codes.
		''' </summary>
		Reserviert0 = 6
		
		Andere = 7
		
		''' <summary>
		''' 8 is used because 0 is the real code Unbekannt.
		''' </summary>
		NULL_ENUM_VALUE = 8
	End Enum
	
	'<summary>
	'    <para>Der Prozessorfamilientyp. Werte enthalten z. B. "Pentium(R)-Prozessor mit MMX(TM)-Technologie" (14) und "68040" (96).</para>
	'</summary>
	Public Enum FamilyValues
		
		Andere = 1
		
		Unbekannt = 2
		
		Val_8086 = 3
		
		Val_80286 = 4
		
		Val_80386 = 5
		
		Val_80486 = 6
		
		Val_8087 = 7
		
		Val_80287 = 8
		
		Val_80387 = 9
		
		Val_80487 = 10
		
		Marke_Pentium_R_ = 11
		
		Pentium_R_Pro = 12
		
		Pentium_R_II = 13
		
		Pentium_R_Prozessor_mit_MMX_TM_Technologie = 14
		
		Celeron_TM_ = 15
		
		Pentium_R_II_Xeon_TM_ = 16
		
		Pentium_R_III = 17
		
		M1_Familie = 18
		
		M2_Familie = 19
		
		K5_Familie = 24
		
		K6_Familie = 25
		
		K6_2 = 26
		
		K6_3 = 27
		
		AMD_Athlon_TM_Prozessorenfamilie = 28
		
		AMD_R_Duron_TM_Prozessor = 29
		
		AMD29000_Familie = 30
		
		''' <summary>
		''' K6_2 and K6_2_ differ only by the trailing underscore but stand for 26 and 31. Choose by
		''' value.
		''' </summary>
		K6_2_ = 31
		
		Power_PC_Familie = 32
		
		Power_PC_601 = 33
		
		Power_PC_603 = 34
		
		Power_PC_603_ = 35
		
		Power_PC_604 = 36
		
		Power_PC_620 = 37
		
		Power_PC_X704 = 38
		
		Power_PC_750 = 39
		
		Alpha_Familie = 48
		
		Alpha_21064 = 49
		
		Alpha_21066 = 50
		
		Alpha_21164 = 51
		
		Alpha_21164PC = 52
		
		Alpha_21164a = 53
		
		Alpha_21264 = 54
		
		Alpha_21364 = 55
		
		MIPS_Familie = 64
		
		MIPS_R4000 = 65
		
		MIPS_R4200 = 66
		
		MIPS_R4400 = 67
		
		MIPS_R4600 = 68
		
		MIPS_R10000 = 69
		
		SPARC_Familie = 80
		
		SuperSPARC = 81
		
		MicroSPARC_II = 82
		
		MicroSPARC_IIep = 83
		
		UltraSPARC = 84
		
		UltraSPARC_II = 85
		
		UltraSPARC_IIi = 86
		
		UltraSPARC_III0 = 87
		
		UltraSPARC_IIIi = 88
		
		Val_68040 = 96
		
		Val_68xxx_Familie = 97
		
		Val_68000 = 98
		
		Val_68010 = 99
		
		Val_68020 = 100
		
		Val_68030 = 101
		
		Hobbit_Familie = 112
		
		Crusoe_TM_TM5000_Familie = 120
		
		Crusoe_TM_TM3000_Familie = 121
		
		Efficeon_TM_TM8000_Produktfamilie = 122
		
		Weitek = 128
		
		Itanium_TM_Prozessor = 130
		
		AMD_Athlon_TM_64_Prozessorfamilie = 131
		
		AMD_Opteron_TM_Familie = 132
		
		PA_RISC_Familie = 144
		
		PA_RISC_8500 = 145
		
		PA_RISC_8000 = 146
		
		PA_RISC_7300LC = 147
		
		PA_RISC_7200 = 148
		
		PA_RISC_7100LC = 149
		
		PA_RISC_7100 = 150
		
		V30_Familie = 160
		
		Pentium_R_III_Xeon_TM_ = 176
		
		Pentium_R_III_Prozessor_mit_Intel_R_SpeedStep_TM_Technologie = 177
		
		Pentium_R_4 = 178
		
		Intel_R_Xeon_TM_ = 179
		
		AS400_Familie = 180
		
		Intel_R_Xeon_TM_Prozessor_MP = 181
		
		AMD_AthlonXP_TM_Familie = 182
		
		AMD_AthlonMP_TM_Familie = 183
		
		Intel_R_Itanium_R_2 = 184
		
		Intel_Pentium_M_Prozessor = 185
		
		K7 = 190
		
		IBM390_Familie = 200
		
		G4 = 201
		
		G5 = 202
		
		G6 = 203
		
		Z_Architekturbasis = 204
		
		I860 = 250
		
		I960 = 251
		
		SH_3 = 260
		
		SH_4 = 261
		
		ARM = 280
		
		StrongARM = 281
		
		Val_6x86 = 300
		
		MediaGX = 301
		
		MII = 302
		
		WinChip = 320
		
		DSP = 350
		
		Videoprozessor = 500
		
		''' <summary>
		''' Family returns this for a WMI null. No real family uses 0.
		''' </summary>
		NULL_ENUM_VALUE = 0
	End Enum
	
	'<summary>
	'    <para>Gibt die Energie-spezifischen Funktionen des logischen Geräts an. Die Werte 0="Unbekannt", 1="Nicht unterstützt" und 2="Deaktiviert" können angegeben werden. Der Wert 3="Aktiviert" gibt an, dass die Energieverwaltungsfunktionen aktiviert sind, aber die exakte Funktion unbekannt ist oder die Informationen nicht verfügbar sind. "Automatische Energiesparmodi" (4) gibt an, dass ein Gerät seinen Energiestatus basierend auf dem Energieverbrauch oder anderen Kriterien ändern kann. "Energiestatus einstellbar" (5) gibt an, dass die Methode "SetPowerState" unterstützt wird. "Energiezyklus unterstützt" (6) gibt an, dass die Methode "SetPowerState" mit dem Parameter "PowerState" 5 ("Energiezyklus") ausgeführt werden kann. "Geplante Reaktivierung unterstützt" (7) gibt an, dass die Methode "SetPowerState" mit dem Parameter "PowerState" 5 ("Energiezyklus") und dem Parameter "Time" ausgeführt werden kann.</para>
	'</summary>
	Public Enum PowerManagementCapabilitiesValues
		
		Unbekannt = 0
		
		Nicht_unterstützt = 1
		
		Deaktiviert = 2
		
		Aktiviert = 3
		
		Automatische_Energiesparmodi = 4
		
		Energiestatus_einstellbar = 5
		
		Energiezyklus_unterstützt = 6
		
		Geplante_Reaktivierung_unterstützt = 7
		
		''' <summary>
		''' 8 lies past the highest listed capability 7.
		''' </summary>
		NULL_ENUM_VALUE = 8
	End Enum
	
	'<summary>
	'    <para>Die Eigenschaft "ProcessorType" gibt die primäre Funktion des Prozessors an.</para>
	'</summary>
	Public Enum ProcessorTypeValues
		
		Andere = 1
		
		Unbekannt = 2
		
		Hauptprozessor = 3
		
		Mathematischer_Prozessor = 4
		
		DSP_Prozessor = 5
		
		Videoprozessor = 6
		
		''' <summary>
		''' ProcessorType returns this for a WMI null.
		''' </summary>
		NULL_ENUM_VALUE = 0
	End Enum
	
	'<summary>
	'    <para>Die Zeichenfolge "StatusInfo" gibt den Gerätestatus an: "Aktiviert" (Wert = 3), "Deaktiviert" (4), "Andere" (1) oder "Unbekannt" (2). Der Wert 5 ("Nicht anwendbar") wird verwendet, wenn diese Eigenschaft nicht auf das logische Gerät zutrifft.</para>
	'</summary>
	Public Enum StatusInfoValues
		
		Andere = 1
		
		Unbekannt = 2
		
		Aktiviert = 3
		
		Deaktiviert = 4
		
		Nicht_anwendbar = 5
		
		''' <summary>
		''' StatusInfo returns this for a WMI null.
		''' </summary>
		NULL_ENUM_VALUE = 0
	End Enum
	
	'<summary>
	'    <para>CPU-Socketinformationen, die Daten enthalten, wie dieser Prozessor aktualisiert werden kann (wenn Updates unterstützt werden). Diese Eigenschaft besteht aus einer Aufzählung mit ganzen Zahlen.</para>
	'</summary>
	Public Enum UpgradeMethodValues
		
		Andere = 1
		
		Unbekannt = 2
		
		Daughterboard = 3
		
		ZIF_Socket = 4
		
		Ersatz_Zusatz = 5
		
		Keine = 6
		
		LIF_Socket = 7
		
		Steckplatz_1 = 8
		
		Steckplatz_2 = 9
		
		Val_370_Pin_Socket = 10
		
		Steckplatz_A = 11
		
		Steckplatz_M = 12
		
		Socket_423 = 13
		
		Socket_A_Socket_462_ = 14
		
		Socket_478 = 15
		
		Socket_754 = 16
		
		Socket_940 = 17
		
		Socket_939 = 18
		
		''' <summary>
		''' UpgradeMethod returns this for a WMI null.
		''' </summary>
		NULL_ENUM_VALUE = 0
	End Enum
	
	'<summary>
	'    <para>Die Eigenschaft "VoltageCaps" gibt die möglichen Spannungen des Prozessors an. Die Bits 0-3 geben bestimmte Spannungen an, die der Prozessorsocket annehmen kann. Alle anderen Bits sollten Null sein. Der Socket ist konfigurierbar, wenn mehrere Bits festgelegt sind. Die Spannungsbereiche werden in "CurrentVoltage" angezeigt. Wenn die Eigenschaft NULL ist, sind die möglichen Spannungen unbekannt.</para>
	'</summary>
	Public Enum VoltageCapsValues
		
		''' <summary>
		''' The members are single bits 1, 2 and 4, and WMI can report several at once. Without a
		''' Flags attribute, a combined value such as 6 has no name.
		''' </summary>
		Val_5 = 1
		
		Val_3_3 = 2
		
		Val_2_9 = 4
		
		''' <summary>
		''' 8 is used only as the null marker returned by VoltageCaps.
		''' </summary>
		NULL_ENUM_VALUE = 8
	End Enum
End Class
End Namespace
