// The source interfaces that the __X_SinkHelper classes implement (IIDs as the providers look
// them up), and the __X_Event interfaces of the providers, joined by ComEventInterface.
using System;
using System.Collections;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// IDispatch-only source interface: its methods are reached through IDispatch::Invoke by
    /// dispatch id. TypeLibType 4112 is TypeLibTypeFlags.FDispatchable (4096) plus FHidden (16),
    /// and changing any digit of the Guid makes the IID lookup find a different connection point or
    /// none.
    /// </summary>
    [ComImport, Guid("27D8761C-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __BatchVBARecord
    {
        /// <summary>
        /// The dispatch ids, not the method names or their declaration order, decide which method
        /// an incoming call reaches, so renumbering BeforePost from 1 would route its calls
        /// elsewhere. VBABatchType crosses as its int, and with no named members in bbVBABatchTypes
        /// a handler sees a bare number.
        /// </summary>
        [DispId(1)]
        void BeforePost([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] bbVBABatchTypes VBABatchType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varnewrec_id);
        /// <summary>
        /// All of AfterPost's values are [In]: the table name as a BSTR and two ints, so nothing
        /// flows back.
        /// </summary>
        [DispId(2)]
        void AfterPost([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] int varnew_record_id, [In] int varBatch);
        /// <summary>
        /// UnmanagedType.Struct on a ref object marshals it as a VARIANT. All three here are [In,
        /// Out], so what the managed side writes to varnewrec_id, varBatch and varAttribute is
        /// returned to the caller.
        /// </summary>
        [DispId(3)]
        void BeforePostRecord([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] bbVBABatchTypes VBABatchType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varnewrec_id, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varBatch, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varAttribute);
        /// <summary>
        /// The exception code goes in by value and the two VARIANTs by reference, so a sink can
        /// change varnew_record_id and varError but not the code.
        /// </summary>
        [DispId(4)]
        void HandleException([In, MarshalAs(UnmanagedType.BStr)] string bstrTableName, [In] bbVBABatchExceptionCodes ExceptionType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varnew_record_id, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object varError);
    }

    /// <summary>
    /// Managed-only view of the same calls (ComVisible false; TypeLibType 16 is FHidden). Callers
    /// attach a delegate with add_BeforePost and detach it with remove_BeforePost, and the class
    /// named second in ComEventInterface implements these methods.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__BatchVBARecord), typeof(__BatchVBARecord_EventProvider)), TypeLibType((short)16)]
    public interface __BatchVBARecord_Event
    {
        /// <summary>
        /// Each add_ takes the delegate type whose parameters mirror the source method of the same
        /// name. There is one add_/remove_ pair per source method, four pairs here.
        /// </summary>
        void add_BeforePost(__BatchVBARecord_BeforePostEventHandler handler);
        void remove_BeforePost(__BatchVBARecord_BeforePostEventHandler handler);
        void add_AfterPost(__BatchVBARecord_AfterPostEventHandler handler);
        void remove_AfterPost(__BatchVBARecord_AfterPostEventHandler handler);
        void add_BeforePostRecord(__BatchVBARecord_BeforePostRecordEventHandler handler);
        void remove_BeforePostRecord(__BatchVBARecord_BeforePostRecordEventHandler handler);
        void add_HandleException(__BatchVBARecord_HandleExceptionEventHandler handler);
        void remove_HandleException(__BatchVBARecord_HandleExceptionEventHandler handler);
    }

    /// <summary>
    /// Its one method has the same signature and dispatch id as
    /// __CRelationSearchForm.UpdateSpouseInfo; only the IID keeps the two sources apart.
    /// </summary>
    [ComImport, Guid("B03A7479-D3D3-11D5-A70C-00B0D029A7D3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CAddNewRelationForm
    {
        [DispId(1)]
        void UpdateSpouseInfo([In] bool FeculateAge);
    }

    [ComVisible(false), ComEventInterface(typeof(__CAddNewRelationForm), typeof(__CAddNewRelationForm_EventProvider)), TypeLibType((short)16)]
    public interface __CAddNewRelationForm_Event
    {
        void add_UpdateSpouseInfo(__CAddNewRelationForm_UpdateSpouseInfoEventHandler handler);
        void remove_UpdateSpouseInfo(__CAddNewRelationForm_UpdateSpouseInfoEventHandler handler);
    }

    /// <summary>
    /// Across IDispatch a bool travels as a VARIANT_BOOL, so by the time a reaches the delegate it
    /// is plain true or false.
    /// </summary>
    [ComImport, Guid("07CC507B-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CAddressForm
    {
        [DispId(1)]
        void RefreshAddress([In] bool a);
    }

    [ComVisible(false), ComEventInterface(typeof(__CAddressForm), typeof(__CAddressForm_EventProvider)), TypeLibType((short)16)]
    public interface __CAddressForm_Event
    {
        void add_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler);
        void remove_RefreshAddress(__CAddressForm_RefreshAddressEventHandler handler);
    }

    /// <summary>
    /// SaveParent has no parameters, so the call carries only its dispatch id 1.
    /// </summary>
    [ComImport, Guid("07CC5058-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CBankRelationForm
    {
        [DispId(1)]
        void SaveParent();
    }

    [ComVisible(false), ComEventInterface(typeof(__CBankRelationForm), typeof(__CBankRelationForm_EventProvider)), TypeLibType((short)16)]
    public interface __CBankRelationForm_Event
    {
        void add_SaveParent(__CBankRelationForm_SaveParentEventHandler handler);
        void remove_SaveParent(__CBankRelationForm_SaveParentEventHandler handler);
    }

    /// <summary>
    /// Two methods with ids 1 and 2. NewStatusMessage passes sMsg as a BSTR, which arrives as a
    /// managed string.
    /// </summary>
    [ComImport, Guid("E3BBAD27-4DCA-4843-9BDE-8C7C77FED494"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CCashReceivedGridHandler
    {
        [DispId(1)]
        void NewStatusMessage([In, MarshalAs(UnmanagedType.BStr)] string sMsg);
        /// <summary>
        /// Takes nothing and returns nothing, so it only signals.
        /// </summary>
        [DispId(2)]
        void SaveConstituent();
    }

    [ComVisible(false), ComEventInterface(typeof(__CCashReceivedGridHandler), typeof(__CCashReceivedGridHandler_EventProvider)), TypeLibType((short)16)]
    public interface __CCashReceivedGridHandler_Event
    {
        void add_NewStatusMessage(__CCashReceivedGridHandler_NewStatusMessageEventHandler handler);
        void remove_NewStatusMessage(__CCashReceivedGridHandler_NewStatusMessageEventHandler handler);
        void add_SaveConstituent(__CCashReceivedGridHandler_SaveConstituentEventHandler handler);
        void remove_SaveConstituent(__CCashReceivedGridHandler_SaveConstituentEventHandler handler);
    }

    /// <summary>
    /// Both methods pass a as an [In, Out] interface pointer, so the sink receives the IBBTopObject
    /// and may hand a different one back.
    /// </summary>
    [ComImport, Guid("5230DEEE-8E6E-4600-BA50-7BC39C46B701"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CEducationForm
    {
        /// <summary>
        /// Add and Remove share one parameter shape; only the dispatch id tells them apart.
        /// </summary>
        [DispId(1)]
        void AddCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject a);
        [DispId(2)]
        void RemoveCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject a);
    }

    [ComVisible(false), ComEventInterface(typeof(__CEducationForm), typeof(__CEducationForm_EventProvider)), TypeLibType((short)16)]
    public interface __CEducationForm_Event
    {
        void add_AddCreatedConstituent(__CEducationForm_AddCreatedConstituentEventHandler handler);
        void remove_AddCreatedConstituent(__CEducationForm_AddCreatedConstituentEventHandler handler);
        void add_RemoveCreatedConstituent(__CEducationForm_RemoveCreatedConstituentEventHandler handler);
        void remove_RemoveCreatedConstituent(__CEducationForm_RemoveCreatedConstituentEventHandler handler);
    }

    /// <summary>
    /// Six dispatch ids, 1 to 6. DisplayMessage is the only one whose parameters are all [In], so
    /// it is the only one a sink cannot answer.
    /// </summary>
    [ComImport, Guid("EFE452FE-4B9B-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CGift
    {
        /// <summary>
        /// The matching-gift object and both flags are [In, Out], so a sink may replace the object
        /// and set b and c before returning.
        /// </summary>
        [DispId(1)]
        void ConfirmMatchingGift([In, Out, MarshalAs(UnmanagedType.Interface)] ref _IBBMatchingGift a, [In, Out] ref bool b, [In, Out] ref bool c);
        [DispId(2)]
        void DisplayMessage([In, MarshalAs(UnmanagedType.BStr)] string a, [In] bbVbMsgBoxStyle b);
        /// <summary>
        /// UnmanagedType.Struct makes a a VARIANT; the object on the managed side can hold whatever
        /// the sink assigns, as long as it converts to a VARIANT.
        /// </summary>
        [DispId(3)]
        void PromptForAssignmentData([In, Out, MarshalAs(UnmanagedType.Struct)] ref object a, [In, Out] ref bool b);
        /// <summary>
        /// The string a goes in only; the message-box result b and the CGiftAppealPrompt c both
        /// come back.
        /// </summary>
        [DispId(4)]
        void PromptToAddAppeal([In, MarshalAs(UnmanagedType.BStr)] string a, [In, Out] ref bbVbMsgBoxResult b, [In, Out, MarshalAs(UnmanagedType.Interface)] ref CGiftAppealPrompt c);
        [DispId(5)]
        void PromptToAddSolicitor([In, Out] ref bbVbMsgBoxResult a);
        /// <summary>
        /// a is [In] only and marshaled as an interface, so the sink gets the gift object itself
        /// but can reply only through b.
        /// </summary>
        [DispId(6)]
        void PromptToCompleteGift([In, MarshalAs(UnmanagedType.Interface)] CGift a, [In, Out] ref bool b);
    }

    /// <summary>
    /// Six add_/remove_ pairs, one per method of __CGift, each taking the delegate of the same
    /// name.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__CGift), typeof(__CGift_EventProvider)), TypeLibType((short)16)]
    public interface __CGift_Event
    {
        void add_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler);
        void remove_ConfirmMatchingGift(__CGift_ConfirmMatchingGiftEventHandler handler);
        void add_DisplayMessage(__CGift_DisplayMessageEventHandler handler);
        void remove_DisplayMessage(__CGift_DisplayMessageEventHandler handler);
        void add_PromptForAssignmentData(__CGift_PromptForAssignmentDataEventHandler handler);
        void remove_PromptForAssignmentData(__CGift_PromptForAssignmentDataEventHandler handler);
        void add_PromptToAddAppeal(__CGift_PromptToAddAppealEventHandler handler);
        void remove_PromptToAddAppeal(__CGift_PromptToAddAppealEventHandler handler);
        void add_PromptToAddSolicitor(__CGift_PromptToAddSolicitorEventHandler handler);
        void remove_PromptToAddSolicitor(__CGift_PromptToAddSolicitorEventHandler handler);
        void add_PromptToCompleteGift(__CGift_PromptToCompleteGiftEventHandler handler);
        void remove_PromptToCompleteGift(__CGift_PromptToCompleteGiftEventHandler handler);
    }

    /// <summary>
    /// Seven methods with ids 1 to 7. The four Add/Remove Created/Deleted Constituent methods share
    /// one [In, Out] IBBTopObject shape.
    /// </summary>
    [ComImport, Guid("07CC5048-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CIndToIndForm
    {
        [DispId(1)]
        void UpdateSpouseInfo([In] bool ALink);
        [DispId(2)]
        void AddCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(3)]
        void RemoveCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(4)]
        void AddDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(5)]
        void RemoveDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        /// <summary>
        /// Passes Id as an [In] int, the only numeric parameter in this interface.
        /// </summary>
        [DispId(6)]
        void OpenIndividual([In] int Id);
        [DispId(7)]
        void RelationFormSaved();
    }

    /// <summary>
    /// The pairs follow the source methods' order, but that order does not affect dispatch, which
    /// goes by id on the COM side and by member on the managed side.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__CIndToIndForm), typeof(__CIndToIndForm_EventProvider)), TypeLibType((short)16)]
    public interface __CIndToIndForm_Event
    {
        void add_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler);
        void remove_UpdateSpouseInfo(__CIndToIndForm_UpdateSpouseInfoEventHandler handler);
        void add_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler);
        void remove_AddCreatedConstituent(__CIndToIndForm_AddCreatedConstituentEventHandler handler);
        void add_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler);
        void remove_RemoveCreatedConstituent(__CIndToIndForm_RemoveCreatedConstituentEventHandler handler);
        void add_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler);
        void remove_AddDeletedConstituent(__CIndToIndForm_AddDeletedConstituentEventHandler handler);
        void add_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler);
        void remove_RemoveDeletedConstituent(__CIndToIndForm_RemoveDeletedConstituentEventHandler handler);
        void add_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler);
        void remove_OpenIndividual(__CIndToIndForm_OpenIndividualEventHandler handler);
        void add_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler);
        void remove_RelationFormSaved(__CIndToIndForm_RelationFormSavedEventHandler handler);
    }

    /// <summary>
    /// Has the constituent and save methods of __CIndToIndForm but not UpdateSpouseInfo or
    /// OpenIndividual, so the ids shift: AddCreatedConstituent is 1 here but 2 there.
    /// </summary>
    [ComImport, Guid("07CC504E-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CIndToOrgForm
    {
        [DispId(1)]
        void AddCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(2)]
        void RemoveCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(3)]
        void AddDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(4)]
        void RemoveDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject Child);
        [DispId(5)]
        void RelationFormSaved();
    }

    [ComVisible(false), ComEventInterface(typeof(__CIndToOrgForm), typeof(__CIndToOrgForm_EventProvider)), TypeLibType((short)16)]
    public interface __CIndToOrgForm_Event
    {
        void add_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler handler);
        void remove_AddCreatedConstituent(__CIndToOrgForm_AddCreatedConstituentEventHandler handler);
        void add_RemoveCreatedConstituent(__CIndToOrgForm_RemoveCreatedConstituentEventHandler handler);
        void remove_RemoveCreatedConstituent(__CIndToOrgForm_RemoveCreatedConstituentEventHandler handler);
        void add_AddDeletedConstituent(__CIndToOrgForm_AddDeletedConstituentEventHandler handler);
        void remove_AddDeletedConstituent(__CIndToOrgForm_AddDeletedConstituentEventHandler handler);
        void add_RemoveDeletedConstituent(__CIndToOrgForm_RemoveDeletedConstituentEventHandler handler);
        void remove_RemoveDeletedConstituent(__CIndToOrgForm_RemoveDeletedConstituentEventHandler handler);
        void add_RelationFormSaved(__CIndToOrgForm_RelationFormSavedEventHandler handler);
        void remove_RelationFormSaved(__CIndToOrgForm_RelationFormSavedEventHandler handler);
    }

    /// <summary>
    /// RefreshGrid takes an [In] int; SetDefaultValues passes the IBBMedia by [In, Out], so the
    /// sink may substitute it.
    /// </summary>
    [ComImport, Guid("34EB68BE-4B9B-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CMediaForm
    {
        [DispId(1)]
        void RefreshGrid([In] int pVal);
        [DispId(2)]
        void SetDefaultValues([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBMedia pVal);
    }

    /// <summary>
    /// Declared as C# events rather than add_/remove_ methods. The compiler emits
    /// add_RefreshGrid/remove_RefreshGrid and add_SetDefaultValues/remove_SetDefaultValues
    /// accessors, the same member names the other _Event interfaces spell out, and callers attach
    /// with += and -=.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__CMediaForm), typeof(__CMediaForm_EventProvider)), TypeLibType((short)16)]
    public interface __CMediaForm_Event
    {
        event __CMediaForm_RefreshGridEventHandler RefreshGrid;
        event __CMediaForm_SetDefaultValuesEventHandler SetDefaultValues;
    }

    /// <summary>
    /// DisplayMessage takes the text and style in and hands a bbVbMsgBoxResult back through c,
    /// unlike __CGift.DisplayMessage, which returns nothing.
    /// </summary>
    [ComImport, Guid("2E649716-4B9C-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CMembership
    {
        [DispId(1)]
        void DisplayMessage([In, MarshalAs(UnmanagedType.BStr)] string a, [In] bbVbMsgBoxStyle b, [In, Out] ref bbVbMsgBoxResult c);
    }

    [ComVisible(false), ComEventInterface(typeof(__CMembership), typeof(__CMembership_EventProvider)), TypeLibType((short)16)]
    public interface __CMembership_Event
    {
        void add_DisplayMessage(__CMembership_DisplayMessageEventHandler handler);
        void remove_DisplayMessage(__CMembership_DisplayMessageEventHandler handler);
    }

    /// <summary>
    /// Ids 1 to 4. Every parameter except sMessage and eDisplayStyle of DisplayMessage is [In,
    /// Out], so each method can receive an answer from the sink.
    /// </summary>
    [ComImport, Guid("2E649710-4B9C-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CMembershipTransaction
    {
        /// <summary>
        /// PromptToAddGift and PromptToAddSoftCredit each pass a single [In, Out] bbVbMsgBoxResult;
        /// the sink's assignment is the only data exchanged.
        /// </summary>
        [DispId(1)]
        void PromptToAddGift([In, Out] ref bbVbMsgBoxResult pResult);
        [DispId(2)]
        void PromptToAddSoftCredit([In, Out] ref bbVbMsgBoxResult pResult);
        /// <summary>
        /// Same parameter list as __CMembership.DisplayMessage, but with id 3 instead of 1.
        /// </summary>
        [DispId(3)]
        void DisplayMessage([In, MarshalAs(UnmanagedType.BStr)] string sMessage, [In] bbVbMsgBoxStyle eDisplayStyle, [In, Out] ref bbVbMsgBoxResult pResult);
        /// <summary>
        /// The gift data object and both flags come back after the call, so a sink can supply a
        /// different IBBDataObject.
        /// </summary>
        [DispId(4)]
        void ShowGiftForm([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject pGiftDataObj, [In, Out] ref bool pbCreditHonoraryName, [In, Out] ref bool pbShowNameFormatting);
    }

    [ComVisible(false), ComEventInterface(typeof(__CMembershipTransaction), typeof(__CMembershipTransaction_EventProvider)), TypeLibType((short)16)]
    public interface __CMembershipTransaction_Event
    {
        void add_PromptToAddGift(__CMembershipTransaction_PromptToAddGiftEventHandler handler);
        void remove_PromptToAddGift(__CMembershipTransaction_PromptToAddGiftEventHandler handler);
        void add_PromptToAddSoftCredit(__CMembershipTransaction_PromptToAddSoftCreditEventHandler handler);
        void remove_PromptToAddSoftCredit(__CMembershipTransaction_PromptToAddSoftCreditEventHandler handler);
        void add_DisplayMessage(__CMembershipTransaction_DisplayMessageEventHandler handler);
        void remove_DisplayMessage(__CMembershipTransaction_DisplayMessageEventHandler handler);
        void add_ShowGiftForm(__CMembershipTransaction_ShowGiftFormEventHandler handler);
        void remove_ShowGiftForm(__CMembershipTransaction_ShowGiftFormEventHandler handler);
    }

    /// <summary>
    /// One method, RefreshGrid with an [In] int nRow. It has the same shape as
    /// __CMediaForm.RefreshGrid but a separate IID and delegate type, so the two cannot be swapped.
    /// </summary>
    [ComImport, Guid("34EB68B8-4B9B-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CNotepadForm
    {
        [DispId(1)]
        void RefreshGrid([In] int nRow);
    }

    [ComVisible(false), ComEventInterface(typeof(__CNotepadForm), typeof(__CNotepadForm_EventProvider)), TypeLibType((short)16)]
    public interface __CNotepadForm_Event
    {
        void add_RefreshGrid(__CNotepadForm_RefreshGridEventHandler handler);
        void remove_RefreshGrid(__CNotepadForm_RefreshGridEventHandler handler);
    }

    /// <summary>
    /// Same five methods, dispatch ids and [In, Out] IBBTopObject shape as __CIndToOrgForm; only
    /// the IID and the parameter name IndividualId differ.
    /// </summary>
    [ComImport, Guid("07CC5050-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __COrgToIndForm
    {
        [DispId(1)]
        void AddCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(2)]
        void RemoveCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(3)]
        void AddDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(4)]
        void RemoveDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(5)]
        void RelationFormSaved();
    }

    [ComVisible(false), ComEventInterface(typeof(__COrgToIndForm), typeof(__COrgToIndForm_EventProvider)), TypeLibType((short)16)]
    public interface __COrgToIndForm_Event
    {
        void add_AddCreatedConstituent(__COrgToIndForm_AddCreatedConstituentEventHandler handler);
        void remove_AddCreatedConstituent(__COrgToIndForm_AddCreatedConstituentEventHandler handler);
        void add_RemoveCreatedConstituent(__COrgToIndForm_RemoveCreatedConstituentEventHandler handler);
        void remove_RemoveCreatedConstituent(__COrgToIndForm_RemoveCreatedConstituentEventHandler handler);
        void add_AddDeletedConstituent(__COrgToIndForm_AddDeletedConstituentEventHandler handler);
        void remove_AddDeletedConstituent(__COrgToIndForm_AddDeletedConstituentEventHandler handler);
        void add_RemoveDeletedConstituent(__COrgToIndForm_RemoveDeletedConstituentEventHandler handler);
        void remove_RemoveDeletedConstituent(__COrgToIndForm_RemoveDeletedConstituentEventHandler handler);
        void add_RelationFormSaved(__COrgToIndForm_RelationFormSavedEventHandler handler);
        void remove_RelationFormSaved(__COrgToIndForm_RelationFormSavedEventHandler handler);
    }

    /// <summary>
    /// Identical in methods and ids to __COrgToIndForm, so the Guid alone decides which source a
    /// sink connects to.
    /// </summary>
    [ComImport, Guid("07CC506E-4D15-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __COrgToOrgForm
    {
        [DispId(1)]
        void AddCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(2)]
        void RemoveCreatedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(3)]
        void AddDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(4)]
        void RemoveDeletedConstituent([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBTopObject IndividualId);
        [DispId(5)]
        void RelationFormSaved();
    }

    [ComVisible(false), ComEventInterface(typeof(__COrgToOrgForm), typeof(__COrgToOrgForm_EventProvider)), TypeLibType((short)16)]
    public interface __COrgToOrgForm_Event
    {
        void add_AddCreatedConstituent(__COrgToOrgForm_AddCreatedConstituentEventHandler handler);
        void remove_AddCreatedConstituent(__COrgToOrgForm_AddCreatedConstituentEventHandler handler);
        void add_RemoveCreatedConstituent(__COrgToOrgForm_RemoveCreatedConstituentEventHandler handler);
        void remove_RemoveCreatedConstituent(__COrgToOrgForm_RemoveCreatedConstituentEventHandler handler);
        void add_AddDeletedConstituent(__COrgToOrgForm_AddDeletedConstituentEventHandler handler);
        void remove_AddDeletedConstituent(__COrgToOrgForm_AddDeletedConstituentEventHandler handler);
        void add_RemoveDeletedConstituent(__COrgToOrgForm_RemoveDeletedConstituentEventHandler handler);
        void remove_RemoveDeletedConstituent(__COrgToOrgForm_RemoveDeletedConstituentEventHandler handler);
        void add_RelationFormSaved(__COrgToOrgForm_RelationFormSavedEventHandler handler);
        void remove_RelationFormSaved(__COrgToOrgForm_RelationFormSavedEventHandler handler);
    }

    /// <summary>
    /// Three methods: UpdateSpouseName sends a BSTR only, while ShowFinancialInfo and
    /// ShowConvertMessage each return a bool flag through an [In, Out] parameter.
    /// </summary>
    [ComImport, Guid("9D869505-4B9B-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CRecord
    {
        /// <summary>
        /// bstrSpouseName goes in as a BSTR, and nothing is returned.
        /// </summary>
        [DispId(1)]
        void UpdateSpouseName([In, MarshalAs(UnmanagedType.BStr)] string bstrSpouseName);
        /// <summary>
        /// pConsDataObj is also [In, Out], so a sink can return a different IBBDataObject along
        /// with pbSetGeneratesGivingAccepted.
        /// </summary>
        [DispId(2)]
        void ShowFinancialInfo([In, Out, MarshalAs(UnmanagedType.Interface)] ref IBBDataObject pConsDataObj, [In, Out] ref bool pbSetGeneratesGivingAccepted);
        /// <summary>
        /// sMsg is [In]; pbContinue is read back by the source after the sink returns.
        /// </summary>
        [DispId(3)]
        void ShowConvertMessage([In, MarshalAs(UnmanagedType.BStr)] string sMsg, [In, Out] ref bool pbContinue);
    }

    [ComVisible(false), ComEventInterface(typeof(__CRecord), typeof(__CRecord_EventProvider)), TypeLibType((short)16)]
    public interface __CRecord_Event
    {
        void add_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler);
        void remove_UpdateSpouseName(__CRecord_UpdateSpouseNameEventHandler handler);
        void add_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler);
        void remove_ShowFinancialInfo(__CRecord_ShowFinancialInfoEventHandler handler);
        void add_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler);
        void remove_ShowConvertMessage(__CRecord_ShowConvertMessageEventHandler handler);
    }

    [ComImport, Guid("B03A747D-D3D3-11D5-A70C-00B0D029A7D3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CRelationSearchForm
    {
        [DispId(1)]
        void UpdateSpouseInfo([In] bool FeculateAge);
    }

    [ComVisible(false), ComEventInterface(typeof(__CRelationSearchForm), typeof(__CRelationSearchForm_EventProvider)), TypeLibType((short)16)]
    public interface __CRelationSearchForm_Event
    {
        void add_UpdateSpouseInfo(__CRelationSearchForm_UpdateSpouseInfoEventHandler handler);
        void remove_UpdateSpouseInfo(__CRelationSearchForm_UpdateSpouseInfoEventHandler handler);
    }

    /// <summary>
    /// UpdateSpouseInfo has id 1 here, as in __CIndToIndForm. Ids are scoped to their interface, so
    /// equal numbers under different IIDs do not clash.
    /// </summary>
    [ComImport, Guid("B03A7489-D3D3-11D5-A70C-00B0D029A7D3"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CTributeForm
    {
        [DispId(1)]
        void UpdateSpouseInfo([In] bool bShowForm);
    }

    /// <summary>
    /// Uses event syntax like __CMediaForm_Event, so UpdateSpouseInfo += handler compiles to a call
    /// of add_UpdateSpouseInfo.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__CTributeForm), typeof(__CTributeForm_EventProvider)), TypeLibType((short)16)]
    public interface __CTributeForm_Event
    {
        event __CTributeForm_UpdateSpouseInfoEventHandler UpdateSpouseInfo;
    }

    /// <summary>
    /// Laid out like __BatchVBARecord: ids 1 to 4 with the same by-value and [In, Out] pattern, and
    /// ImportRecord as the leading BSTR in place of bstrTableName.
    /// </summary>
    [ComImport, Guid("27D87621-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __ImportVBARecord
    {
        /// <summary>
        /// RecordKeyValue is an [In, Out] VARIANT, the only thing BeforeImport lets a sink change.
        /// </summary>
        [DispId(1)]
        void BeforeImport([In, MarshalAs(UnmanagedType.BStr)] string ImportRecord, [In] bbVBAImportTypes ImportType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object RecordKeyValue);
        /// <summary>
        /// AfterImport passes ImportRecord and the ints cFound and cImported by value only.
        /// </summary>
        [DispId(2)]
        void AfterImport([In, MarshalAs(UnmanagedType.BStr)] string ImportRecord, [In] int cFound, [In] int cImported);
        /// <summary>
        /// Cancel is a ref VARIANT, not a bool, so whatever a sink stores there travels back as a
        /// VARIANT, as RecordKeyValue and Record do.
        /// </summary>
        [DispId(3)]
        void BeforeImportRecord([In, MarshalAs(UnmanagedType.BStr)] string ImportRecord, [In] bbVBAImportTypes ImportType, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object RecordKeyValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Record, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Cancel);
        /// <summary>
        /// ImportValues and RecordKeyValue go both ways; the bbVBAImportExceptionCodes value goes
        /// in only.
        /// </summary>
        [DispId(4)]
        void HandleException([In, MarshalAs(UnmanagedType.BStr)] string ImportRecord, [In] bbVBAImportExceptionCodes ExceptionCode, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object RecordKeyValue, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object ImportValues);
    }

    [ComVisible(false), ComEventInterface(typeof(__ImportVBARecord), typeof(__ImportVBARecord_EventProvider)), TypeLibType((short)16)]
    public interface __ImportVBARecord_Event
    {
        void add_BeforeImport(__ImportVBARecord_BeforeImportEventHandler handler);
        void remove_BeforeImport(__ImportVBARecord_BeforeImportEventHandler handler);
        void add_AfterImport(__ImportVBARecord_AfterImportEventHandler handler);
        void remove_AfterImport(__ImportVBARecord_AfterImportEventHandler handler);
        void add_BeforeImportRecord(__ImportVBARecord_BeforeImportRecordEventHandler handler);
        void remove_BeforeImportRecord(__ImportVBARecord_BeforeImportRecordEventHandler handler);
        void add_HandleException(__ImportVBARecord_HandleExceptionEventHandler handler);
        void remove_HandleException(__ImportVBARecord_HandleExceptionEventHandler handler);
    }

    /// <summary>
    /// Both methods start with an int and a BSTR and end with a by-value VARIANT; only
    /// BeforeProcess has an [In, Out] parameter, blnReject.
    /// </summary>
    [ComImport, Guid("27D87627-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __MailVBARecord
    {
        /// <summary>
        /// varAttribute is [In] with MarshalAs Struct: the sink sees the VARIANT's value but cannot
        /// replace it for the caller.
        /// </summary>
        [DispId(1)]
        void BeforeProcess([In] int varBatch, [In, MarshalAs(UnmanagedType.BStr)] string bstrFunction, [In] int varNewRecurTransParentId, [In, Out] ref bool blnReject, [In, MarshalAs(UnmanagedType.Struct)] object varAttribute);
        /// <summary>
        /// Everything is [In], including bstrNewTransactionId, so a sink can only observe.
        /// </summary>
        [DispId(2)]
        void AfterProcess([In] int intBatchNumber, [In, MarshalAs(UnmanagedType.BStr)] string bstrFunction, [In] int varNewRecurTransId, [In, MarshalAs(UnmanagedType.BStr)] string bstrNewTransactionId, [In, MarshalAs(UnmanagedType.Struct)] object varAttribute);
    }

    [ComVisible(false), ComEventInterface(typeof(__MailVBARecord), typeof(__MailVBARecord_EventProvider)), TypeLibType((short)16)]
    public interface __MailVBARecord_Event
    {
        void add_BeforeProcess(__MailVBARecord_BeforeProcessEventHandler handler);
        void remove_BeforeProcess(__MailVBARecord_BeforeProcessEventHandler handler);
        void add_AfterProcess(__MailVBARecord_AfterProcessEventHandler handler);
        void remove_AfterProcess(__MailVBARecord_AfterProcessEventHandler handler);
    }

    /// <summary>
    /// GetAdditionalInfo passes a reOpenAdditionalInfo value in and returns the sink's answer
    /// through the [In, Out] VARIANT Result. Because that enum has no named members, the selector
    /// arrives as a bare number.
    /// </summary>
    [ComImport, Guid("13FCEC61-4B9B-11D4-80B5-00B0D0119B1C"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __REAPI
    {
        [DispId(1)]
        void GetAdditionalInfo([In] reOpenAdditionalInfo AdditionalInfo, [In, Out, MarshalAs(UnmanagedType.Struct)] ref object Result);
    }

    [ComVisible(false), ComEventInterface(typeof(__REAPI), typeof(__REAPI_EventProvider)), TypeLibType((short)16)]
    public interface __REAPI_Event
    {
        void add_GetAdditionalInfo(__REAPI_GetAdditionalInfoEventHandler handler);
        void remove_GetAdditionalInfo(__REAPI_GetAdditionalInfoEventHandler handler);
    }

    /// <summary>
    /// UserLogin and UserLogout, ids 1 and 2, carry no arguments.
    /// </summary>
    [ComImport, Guid("27D8762B-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __REApplicationMT
    {
        [DispId(1)]
        void UserLogin();
        [DispId(2)]
        void UserLogout();
    }

    [ComVisible(false), ComEventInterface(typeof(__REApplicationMT), typeof(__REApplicationMT_EventProvider)), TypeLibType((short)16)]
    public interface __REApplicationMT_Event
    {
        void add_UserLogin(__REApplicationMT_UserLoginEventHandler handler);
        void remove_UserLogin(__REApplicationMT_UserLoginEventHandler handler);
        void add_UserLogout(__REApplicationMT_UserLogoutEventHandler handler);
        void remove_UserLogout(__REApplicationMT_UserLogoutEventHandler handler);
    }

    /// <summary>
    /// BeforeProcess and AfterProcess share RecNum, Alias, Count and Tag; Cancel in BeforeProcess
    /// is the only value a sink returns.
    /// </summary>
    [ComImport, Guid("27D87624-0724-11D4-BE1A-00C04F20D2DD"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __ReportsVBARecord
    {
        /// <summary>
        /// Cancel is an [In, Out] bool set by the sink; Tag, though a VARIANT, is passed by value.
        /// </summary>
        [DispId(1)]
        void BeforeProcess([In] int RecNum, [In, MarshalAs(UnmanagedType.BStr)] string Alias, [In] int Count, [In, Out] ref bool Cancel, [In, MarshalAs(UnmanagedType.Struct)] object Tag);
        /// <summary>
        /// Every parameter is [In], so AfterProcess only reports; FileNme and Tag arrive as a
        /// string and an object.
        /// </summary>
        [DispId(2)]
        void AfterProcess([In] int RecNum, [In, MarshalAs(UnmanagedType.BStr)] string Alias, [In] int Count, [In, MarshalAs(UnmanagedType.BStr)] string FileNme, [In, MarshalAs(UnmanagedType.Struct)] object Tag);
    }

    /// <summary>
    /// Event syntax like __CMediaForm_Event, so the accessors are
    /// add_BeforeProcess/remove_BeforeProcess and add_AfterProcess/remove_AfterProcess.
    /// </summary>
    [ComVisible(false), ComEventInterface(typeof(__ReportsVBARecord), typeof(__ReportsVBARecord_EventProvider)), TypeLibType((short)16)]
    public interface __ReportsVBARecord_Event
    {
        event __ReportsVBARecord_BeforeProcessEventHandler BeforeProcess;
        event __ReportsVBARecord_AfterProcessEventHandler AfterProcess;
    }

    /// <summary>
    /// Has an IID but declares no methods, so it defines no dispatch ids for a sink to answer.
    /// </summary>
    [ComImport, Guid("6EC8D5A5-C7A4-45C1-B14F-C3DD627D2225"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType((short)4112)]
    public interface __CAPIListener
    {
    }

    /// <summary>
    /// Also empty, and unlike the other _Event interfaces here it has no ComEventInterface
    /// attribute linking it to __CAPIListener or to a provider.
    /// </summary>
    [ComVisible(false), TypeLibType((short)16)]
    public interface __CAPIListener_Event
    {
    }
}
