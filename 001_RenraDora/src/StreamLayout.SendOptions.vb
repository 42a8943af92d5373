Option Strict Off
Option Explicit On

Imports System.Web.UI
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Ionic.Zip
Imports System.Environment
Imports System.Xml.XPath
Imports System.Web

Partial Public Class StreamLayout
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Handles the form's event. It sends every option on the form to the editor, one call at a
	''' time in a fixed order. Partway through it reads two values back, then sends at most one of
	''' five style codes, asks the user a question, and may close. Each call comes after all the
	''' calls above it, so moving a block changes its place in that sequence.
	''' </summary>
	Private Sub BuildAssistant(ByVal o As Object, ByVal x As EventArgs)
		' This call runs before anything is sent, so it always happens ahead of every write below.
		Dim deleteOriginals As Boolean = TemplateScope.ReduceProject()
		' Every call below uses the current value of ContextDictionary.fp. That value is
		' read again before each call rather than kept from here.
		Dim target As Object = ContextDictionary.fp
		Dim answer As Integer
		Dim secondSetting, firstSetting As String
		' In Visual Basic, New Object(n) takes the upper index, so subtracting one gives exactly
		' the returned number of slots. For a count of 2, the array has indices 0 and 1. A fresh
		' array is built for every call, so no slot value carries over from the block before.
		Dim args As Object() = New Object(DriveQueue.ReduceProject(146500) - 1) {}
		' Both slot indices come from DriveQueue.ReduceProject. They must differ and lie inside
		' the array. If they match, the second store overwrites the first; if one is out of range,
		' IndexOutOfRangeException is thrown.
		args(DriveQueue.ReduceProject(146504)) = DriveQueue.ReduceProject(146508)
		' With Option Strict Off, the value is stored as Object and conversions are checked only
		' at run time. Changing the wrapper around a form value still compiles even if the
		' receiving call can no longer use the result.
		args(DriveQueue.ReduceProject(146512)) = ViewInfo.ReduceProject(OrderMethod())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146516) - 1) {}
		args(DriveQueue.ReduceProject(146520)) = DriveQueue.ReduceProject(146524)
		args(DriveQueue.ReduceProject(146528)) = ViewInfo.ReduceProject(NavigateLine())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146532) - 1) {}
		args(DriveQueue.ReduceProject(146536)) = DriveQueue.ReduceProject(146540)
		args(DriveQueue.ReduceProject(146544)) = ViewInfo.ReduceProject(AttachResource())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146548) - 1) {}
		args(DriveQueue.ReduceProject(146552)) = DriveQueue.ReduceProject(146556)
		args(DriveQueue.ReduceProject(146560)) = ViewInfo.ReduceProject(InsertOutline())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146564) - 1) {}
		args(DriveQueue.ReduceProject(146568)) = DriveQueue.ReduceProject(146572)
		args(DriveQueue.ReduceProject(146576)) = ReferenceHelper.ReduceProject(ExtractPciture())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146580) - 1) {}
		args(DriveQueue.ReduceProject(146584)) = DriveQueue.ReduceProject(146588)
		args(DriveQueue.ReduceProject(146592)) = ReferenceHelper.ReduceProject(IncreaseTextFile())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146596) - 1) {}
		args(DriveQueue.ReduceProject(146600)) = DriveQueue.ReduceProject(146604)
		args(DriveQueue.ReduceProject(146608)) = ReferenceHelper.ReduceProject(AddReference())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146612) - 1) {}
		args(DriveQueue.ReduceProject(146616)) = DriveQueue.ReduceProject(146620)
		args(DriveQueue.ReduceProject(146624)) = ViewInfo.ReduceProject(GenerateControl())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146628) - 1) {}
		args(DriveQueue.ReduceProject(146632)) = DriveQueue.ReduceProject(146636)
		args(DriveQueue.ReduceProject(146640)) = ViewInfo.ReduceProject(SaveDeployment())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146644) - 1) {}
		args(DriveQueue.ReduceProject(146648)) = DriveQueue.ReduceProject(146652)
		args(DriveQueue.ReduceProject(146656)) = ReferenceHelper.ReduceProject(SearchResource())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146660) - 1) {}
		args(DriveQueue.ReduceProject(146664)) = DriveQueue.ReduceProject(146668)
		args(DriveQueue.ReduceProject(146672)) = ReferenceHelper.ReduceProject(ExitFunction())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146676) - 1) {}
		args(DriveQueue.ReduceProject(146680)) = DriveQueue.ReduceProject(146684)
		args(DriveQueue.ReduceProject(146688)) = ReferenceHelper.ReduceProject(EnableSolution())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146692) - 1) {}
		args(DriveQueue.ReduceProject(146696)) = DriveQueue.ReduceProject(146700)
		' Nested calls run from the inside out: RegistryDictionary.ReduceProject first, then
		' AspectSerializer.ReduceProject on its result.
		args(DriveQueue.ReduceProject(146704)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(RebuildPackage()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146708) - 1) {}
		args(DriveQueue.ReduceProject(146712)) = DriveQueue.ReduceProject(146716)
		args(DriveQueue.ReduceProject(146720)) = ViewInfo.ReduceProject(AllocateComponent())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146724) - 1) {}
		args(DriveQueue.ReduceProject(146728)) = DriveQueue.ReduceProject(146732)
		args(DriveQueue.ReduceProject(146736)) = ViewInfo.ReduceProject(ResolveConfig())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146740) - 1) {}
		args(DriveQueue.ReduceProject(146744)) = DriveQueue.ReduceProject(146748)
		args(DriveQueue.ReduceProject(146752)) = ViewInfo.ReduceProject(LoadAssembly())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146756) - 1) {}
		args(DriveQueue.ReduceProject(146760)) = DriveQueue.ReduceProject(146764)
		args(DriveQueue.ReduceProject(146768)) = ViewInfo.ReduceProject(FindPane())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146772) - 1) {}
		args(DriveQueue.ReduceProject(146776)) = DriveQueue.ReduceProject(146780)
		args(DriveQueue.ReduceProject(146784)) = ViewInfo.ReduceProject(OrderStore())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146788) - 1) {}
		args(DriveQueue.ReduceProject(146792)) = DriveQueue.ReduceProject(146796)
		args(DriveQueue.ReduceProject(146800)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(HideProcess()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146804) - 1) {}
		args(DriveQueue.ReduceProject(146808)) = DriveQueue.ReduceProject(146812)
		args(DriveQueue.ReduceProject(146816)) = ReferenceHelper.ReduceProject(FormatActivator())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146820) - 1) {}
		args(DriveQueue.ReduceProject(146824)) = DriveQueue.ReduceProject(146828)
		args(DriveQueue.ReduceProject(146832)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(AttachComponent()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146836) - 1) {}
		args(DriveQueue.ReduceProject(146840)) = DriveQueue.ReduceProject(146844)
		args(DriveQueue.ReduceProject(146848)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(DeployNode()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146852) - 1) {}
		args(DriveQueue.ReduceProject(146856)) = DriveQueue.ReduceProject(146860)
		args(DriveQueue.ReduceProject(146864)) = ViewInfo.ReduceProject(EditCommand())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146868) - 1) {}
		args(DriveQueue.ReduceProject(146872)) = DriveQueue.ReduceProject(146876)
		args(DriveQueue.ReduceProject(146880)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(BuildSelection()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146884) - 1) {}
		args(DriveQueue.ReduceProject(146888)) = DriveQueue.ReduceProject(146892)
		args(DriveQueue.ReduceProject(146896)) = ViewInfo.ReduceProject(ShowStream())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146900) - 1) {}
		args(DriveQueue.ReduceProject(146904)) = DriveQueue.ReduceProject(146908)
		args(DriveQueue.ReduceProject(146912)) = ReferenceHelper.ReduceProject(ViewXmlFile())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146916) - 1) {}
		args(DriveQueue.ReduceProject(146920)) = DriveQueue.ReduceProject(146924)
		args(DriveQueue.ReduceProject(146928)) = ViewInfo.ReduceProject(ProcessNode())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146932) - 1) {}
		args(DriveQueue.ReduceProject(146936)) = DriveQueue.ReduceProject(146940)
		args(DriveQueue.ReduceProject(146944)) = ViewInfo.ReduceProject(InsertPane())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146948) - 1) {}
		args(DriveQueue.ReduceProject(146952)) = DriveQueue.ReduceProject(146956)
		' AttachResource() is called again here instead of reusing the earlier result, so this
		' write carries its value as of this point in the sequence.
		args(DriveQueue.ReduceProject(146960)) = ViewInfo.ReduceProject(AttachResource())
		BitmapInfo.ReduceProject(target, args, Nothing)
		' This block fills only one slot and calls BuilderToken.ReduceProject instead of
		' BitmapInfo.ReduceProject, so it reads a value back rather than sending one. Moving it
		' earlier would make the read happen before the writes above it.
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146964) - 1) {}
		args(DriveQueue.ReduceProject(146968)) = DriveQueue.ReduceProject(146972)
		' Under Option Strict Off, assigning to a String converts at run time. A result that
		' cannot become a String throws InvalidCastException here.
		firstSetting = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(target, args, Nothing))
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146976) - 1) {}
		args(DriveQueue.ReduceProject(146980)) = DriveQueue.ReduceProject(146984)
		args(DriveQueue.ReduceProject(146988)) = ReferenceHelper.ReduceProject(CloneOptions())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(146992) - 1) {}
		args(DriveQueue.ReduceProject(146996)) = DriveQueue.ReduceProject(147000)
		args(DriveQueue.ReduceProject(147004)) = ViewInfo.ReduceProject(LoadPartition())
		BitmapInfo.ReduceProject(target, args, Nothing)
		' Second read-back. It comes after the two writes just above it, so it follows them in the
		' sequence.
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147008) - 1) {}
		args(DriveQueue.ReduceProject(147012)) = DriveQueue.ReduceProject(147016)
		secondSetting = ResourceOptions.ReduceProject(BuilderToken.ReduceProject(target, args, Nothing))
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147020) - 1) {}
		args(DriveQueue.ReduceProject(147024)) = DriveQueue.ReduceProject(147028)
		args(DriveQueue.ReduceProject(147032)) = ReferenceHelper.ReduceProject(EnableView())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147036) - 1) {}
		args(DriveQueue.ReduceProject(147040)) = DriveQueue.ReduceProject(147044)
		args(DriveQueue.ReduceProject(147048)) = ViewInfo.ReduceProject(DeleteVector())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147052) - 1) {}
		args(DriveQueue.ReduceProject(147056)) = DriveQueue.ReduceProject(147060)
		args(DriveQueue.ReduceProject(147064)) = ViewInfo.ReduceProject(DisableTextFile())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147068) - 1) {}
		args(DriveQueue.ReduceProject(147072)) = DriveQueue.ReduceProject(147076)
		args(DriveQueue.ReduceProject(147080)) = ReferenceHelper.ReduceProject(ToggleActivator())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147084) - 1) {}
		args(DriveQueue.ReduceProject(147088)) = DriveQueue.ReduceProject(147092)
		args(DriveQueue.ReduceProject(147096)) = ReferenceHelper.ReduceProject(ReplaceTextFile())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147100) - 1) {}
		args(DriveQueue.ReduceProject(147104)) = DriveQueue.ReduceProject(147108)
		args(DriveQueue.ReduceProject(147112)) = AspectSerializer.ReduceProject(RegistryDictionary.ReduceProject(CheckMenu()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147116) - 1) {}
		args(DriveQueue.ReduceProject(147120)) = DriveQueue.ReduceProject(147124)
		' These four values go through ViewTable.ReduceProject before
		' AspectSerializer.ReduceProject, not through RegistryDictionary.ReduceProject like the
		' nested writes above.
		args(DriveQueue.ReduceProject(147128)) = AspectSerializer.ReduceProject(ViewTable.ReduceProject(SortStream()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147132) - 1) {}
		args(DriveQueue.ReduceProject(147136)) = DriveQueue.ReduceProject(147140)
		args(DriveQueue.ReduceProject(147144)) = AspectSerializer.ReduceProject(ViewTable.ReduceProject(Print()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147148) - 1) {}
		args(DriveQueue.ReduceProject(147152)) = DriveQueue.ReduceProject(147156)
		args(DriveQueue.ReduceProject(147160)) = AspectSerializer.ReduceProject(ViewTable.ReduceProject(ResolveQueue()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147164) - 1) {}
		args(DriveQueue.ReduceProject(147168)) = DriveQueue.ReduceProject(147172)
		args(DriveQueue.ReduceProject(147176)) = AspectSerializer.ReduceProject(ViewTable.ReduceProject(SearchProcess()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147180) - 1) {}
		args(DriveQueue.ReduceProject(147184)) = DriveQueue.ReduceProject(147188)
		args(DriveQueue.ReduceProject(147192)) = ReferenceHelper.ReduceProject(SelectView())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147196) - 1) {}
		args(DriveQueue.ReduceProject(147200)) = DriveQueue.ReduceProject(147204)
		' Both slots here take values from DriveQueue.ReduceProject and none from the form. This
		' write therefore sends the same value whatever the user picked.
		args(DriveQueue.ReduceProject(147208)) = DriveQueue.ReduceProject(147212)
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147216) - 1) {}
		args(DriveQueue.ReduceProject(147220)) = DriveQueue.ReduceProject(147224)
		args(DriveQueue.ReduceProject(147228)) = ViewInfo.ReduceProject(FreePlugin())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147232) - 1) {}
		args(DriveQueue.ReduceProject(147236)) = DriveQueue.ReduceProject(147240)
		args(DriveQueue.ReduceProject(147244)) = ViewInfo.ReduceProject(UnregisterStub())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147248) - 1) {}
		args(DriveQueue.ReduceProject(147252)) = DriveQueue.ReduceProject(147256)
		args(DriveQueue.ReduceProject(147260)) = ViewInfo.ReduceProject(GenerateDialog())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147264) - 1) {}
		args(DriveQueue.ReduceProject(147268)) = DriveQueue.ReduceProject(147272)
		args(DriveQueue.ReduceProject(147276)) = ViewInfo.ReduceProject(EditPlugin())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147280) - 1) {}
		args(DriveQueue.ReduceProject(147284)) = DriveQueue.ReduceProject(147288)
		args(DriveQueue.ReduceProject(147292)) = ReferenceHelper.ReduceProject(DisposeResource())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147296) - 1) {}
		args(DriveQueue.ReduceProject(147300)) = DriveQueue.ReduceProject(147304)
		args(DriveQueue.ReduceProject(147308)) = ViewInfo.ReduceProject(BuildActivator())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147312) - 1) {}
		args(DriveQueue.ReduceProject(147316)) = DriveQueue.ReduceProject(147320)
		args(DriveQueue.ReduceProject(147324)) = ViewInfo.ReduceProject(FindImage())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147328) - 1) {}
		args(DriveQueue.ReduceProject(147332)) = DriveQueue.ReduceProject(147336)
		' Nested calls run from the inside out: RegistryDictionary.ReduceProject first, then
		' DriveManager.ReduceProject on its result.
		args(DriveQueue.ReduceProject(147340)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(AddNode()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147344) - 1) {}
		args(DriveQueue.ReduceProject(147348)) = DriveQueue.ReduceProject(147352)
		args(DriveQueue.ReduceProject(147356)) = ReferenceHelper.ReduceProject(OrderPage())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147360) - 1) {}
		args(DriveQueue.ReduceProject(147364)) = DriveQueue.ReduceProject(147368)
		args(DriveQueue.ReduceProject(147372)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(FindAssembly()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147376) - 1) {}
		args(DriveQueue.ReduceProject(147380)) = DriveQueue.ReduceProject(147384)
		args(DriveQueue.ReduceProject(147388)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(IncreaseMenu()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147392) - 1) {}
		args(DriveQueue.ReduceProject(147396)) = DriveQueue.ReduceProject(147400)
		args(DriveQueue.ReduceProject(147404)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(PrintControl()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147408) - 1) {}
		args(DriveQueue.ReduceProject(147412)) = DriveQueue.ReduceProject(147416)
		args(DriveQueue.ReduceProject(147420)) = ViewInfo.ReduceProject(NavigateContext())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147424) - 1) {}
		args(DriveQueue.ReduceProject(147428)) = DriveQueue.ReduceProject(147432)
		args(DriveQueue.ReduceProject(147436)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(JoinMethod()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147440) - 1) {}
		args(DriveQueue.ReduceProject(147444)) = DriveQueue.ReduceProject(147448)
		args(DriveQueue.ReduceProject(147452)) = ViewInfo.ReduceProject(ConnectCondition())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147456) - 1) {}
		args(DriveQueue.ReduceProject(147460)) = DriveQueue.ReduceProject(147464)
		args(DriveQueue.ReduceProject(147468)) = ViewInfo.ReduceProject(Open())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147472) - 1) {}
		args(DriveQueue.ReduceProject(147476)) = DriveQueue.ReduceProject(147480)
		args(DriveQueue.ReduceProject(147484)) = ViewInfo.ReduceProject(DisableComponent())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147488) - 1) {}
		args(DriveQueue.ReduceProject(147492)) = DriveQueue.ReduceProject(147496)
		args(DriveQueue.ReduceProject(147500)) = ViewInfo.ReduceProject(NavigatePlugin())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147504) - 1) {}
		args(DriveQueue.ReduceProject(147508)) = DriveQueue.ReduceProject(147512)
		args(DriveQueue.ReduceProject(147516)) = ViewInfo.ReduceProject(IncreaseToolbox())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147520) - 1) {}
		args(DriveQueue.ReduceProject(147524)) = DriveQueue.ReduceProject(147528)
		args(DriveQueue.ReduceProject(147532)) = ViewInfo.ReduceProject(JoinBookmark())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147536) - 1) {}
		args(DriveQueue.ReduceProject(147540)) = DriveQueue.ReduceProject(147544)
		args(DriveQueue.ReduceProject(147548)) = ViewInfo.ReduceProject(TestFile())
		BitmapInfo.ReduceProject(target, args, Nothing)
		' Only the first true check sends its style code. When more than one is true, the earlier
		' branch wins; when none is true, no style code is sent. Reordering the branches changes
		' which code wins. Each condition is converted to Boolean at run time under Option Strict
		' Off.
		If ViewTable.ReduceProject(DisposeLine()) Then
			target = ContextDictionary.fp
			args = New Object(DriveQueue.ReduceProject(147552) - 1) {}
			args(DriveQueue.ReduceProject(147556)) = DriveQueue.ReduceProject(147560)
			' The argument to OutlineProvider.ReduceProject is the only thing that differs between
			' the five style writes. Everything else in each branch has the same shape.
			args(DriveQueue.ReduceProject(147564)) = OutlineProvider.ReduceProject(10519)
			BitmapInfo.ReduceProject(target, args, Nothing)
		ElseIf ViewTable.ReduceProject(BuildView()) Then
			target = ContextDictionary.fp
			args = New Object(DriveQueue.ReduceProject(147568) - 1) {}
			args(DriveQueue.ReduceProject(147572)) = DriveQueue.ReduceProject(147576)
			args(DriveQueue.ReduceProject(147580)) = OutlineProvider.ReduceProject(10516)
			BitmapInfo.ReduceProject(target, args, Nothing)
		ElseIf ViewTable.ReduceProject(NavigateTemplate()) Then
			target = ContextDictionary.fp
			args = New Object(DriveQueue.ReduceProject(147584) - 1) {}
			args(DriveQueue.ReduceProject(147588)) = DriveQueue.ReduceProject(147592)
			args(DriveQueue.ReduceProject(147596)) = OutlineProvider.ReduceProject(223)
			BitmapInfo.ReduceProject(target, args, Nothing)
		ElseIf ViewTable.ReduceProject(BatchBuildMethod()) Then
			target = ContextDictionary.fp
			args = New Object(DriveQueue.ReduceProject(147600) - 1) {}
			args(DriveQueue.ReduceProject(147604)) = DriveQueue.ReduceProject(147608)
			args(DriveQueue.ReduceProject(147612)) = OutlineProvider.ReduceProject(10510)
			BitmapInfo.ReduceProject(target, args, Nothing)
		ElseIf ViewTable.ReduceProject(BuildDialog()) Then
			target = ContextDictionary.fp
			args = New Object(DriveQueue.ReduceProject(147616) - 1) {}
			args(DriveQueue.ReduceProject(147620)) = DriveQueue.ReduceProject(147624)
			args(DriveQueue.ReduceProject(147628)) = OutlineProvider.ReduceProject(10513)
			BitmapInfo.ReduceProject(target, args, Nothing)
		End If
		' These writes run after the style branch whichever branch was taken, including when none
		' was.
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147632) - 1) {}
		args(DriveQueue.ReduceProject(147636)) = DriveQueue.ReduceProject(147640)
		args(DriveQueue.ReduceProject(147644)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(QuoteAssembly()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147648) - 1) {}
		args(DriveQueue.ReduceProject(147652)) = DriveQueue.ReduceProject(147656)
		args(DriveQueue.ReduceProject(147660)) = ReferenceHelper.ReduceProject(ReplaceCondition())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147664) - 1) {}
		args(DriveQueue.ReduceProject(147668)) = DriveQueue.ReduceProject(147672)
		args(DriveQueue.ReduceProject(147676)) = ViewInfo.ReduceProject(DisposeNode())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147680) - 1) {}
		args(DriveQueue.ReduceProject(147684)) = DriveQueue.ReduceProject(147688)
		args(DriveQueue.ReduceProject(147692)) = ViewInfo.ReduceProject(CloneClient())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147696) - 1) {}
		args(DriveQueue.ReduceProject(147700)) = DriveQueue.ReduceProject(147704)
		args(DriveQueue.ReduceProject(147708)) = ReferenceHelper.ReduceProject(DisablePath())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147712) - 1) {}
		args(DriveQueue.ReduceProject(147716)) = DriveQueue.ReduceProject(147720)
		args(DriveQueue.ReduceProject(147724)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(ClearQueue()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147728) - 1) {}
		args(DriveQueue.ReduceProject(147732)) = DriveQueue.ReduceProject(147736)
		args(DriveQueue.ReduceProject(147740)) = ReferenceHelper.ReduceProject(SaveDomain())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147744) - 1) {}
		args(DriveQueue.ReduceProject(147748)) = DriveQueue.ReduceProject(147752)
		args(DriveQueue.ReduceProject(147756)) = ReferenceHelper.ReduceProject(RebuildTreeNode())
		BitmapInfo.ReduceProject(target, args, Nothing)
		target = ContextDictionary.fp
		args = New Object(DriveQueue.ReduceProject(147760) - 1) {}
		args(DriveQueue.ReduceProject(147764)) = DriveQueue.ReduceProject(147768)
		args(DriveQueue.ReduceProject(147772)) = DriveManager.ReduceProject(RegistryDictionary.ReduceProject(NavigateView()))
		BitmapInfo.ReduceProject(target, args, Nothing)
		' The question is asked only after every write above has been made, so the user answers
		' with all settings already sent. The result is converted to Integer at run time.
		answer = PartitionSettings.ReduceProject(OutlineProvider.ReduceProject(54925), OutlineProvider.ReduceProject(54884), DriveQueue.ReduceProject(147776), DriveQueue.ReduceProject(147780))
		' Any answer other than the two compared values makes neither call below, and the handler
		' ends with the settings already sent.
		If answer = DriveQueue.ReduceProject(147784) Then
			' TemplateScope.CloseAll() runs before the call on Me, while this form is still open.
			' The second answer skips CloseAll and makes only the call on Me.
			TemplateScope.CloseAll()
			DeviceAttribute.ReduceProject(Me)
		ElseIf answer = DriveQueue.ReduceProject(147788) Then
			DeviceAttribute.ReduceProject(Me)
		End If
	End Sub
End Class
