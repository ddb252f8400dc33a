// The event delegates that the sink helpers call; each has the signature of its sink method.
using System.Runtime.InteropServices;

namespace Eltelix.PIA.RE7.WELSANOR
{
    /// <summary>
    /// Kept out of COM type export. Each delegate's parameter list, including which parameters are
    /// ref and which are by value, must stay in step with the source-interface method of the same
    /// name, here __BatchVBARecord.BeforePost.
    /// </summary>
    [ComVisible(false)]
    public delegate void __BatchVBARecord_BeforePostEventHandler(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id);
    /// <summary>
    /// Every argument is by value, so AfterPost handlers can read the ids but not answer; the ids
    /// arrive as int, not object.
    /// </summary>
    [ComVisible(false)]
    public delegate void __BatchVBARecord_AfterPostEventHandler(string bstrTableName, int varnew_record_id, int varBatch);
    /// <summary>
    /// The three ref objects map to the [In, Out] VARIANTs of BeforePostRecord, so whatever a
    /// handler assigns to varnewrec_id, varBatch or varAttribute goes back to the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __BatchVBARecord_BeforePostRecordEventHandler(string bstrTableName, bbVBABatchTypes VBABatchType, ref object varnewrec_id, ref object varBatch, ref object varAttribute);
    /// <summary>
    /// varError is ref while ExceptionType is by value: a handler can rewrite the error value but
    /// can only read the exception code.
    /// </summary>
    [ComVisible(false)]
    public delegate void __BatchVBARecord_HandleExceptionEventHandler(string bstrTableName, bbVBABatchExceptionCodes ExceptionType, ref object varnew_record_id, ref object varError);

    [ComVisible(false)]
    public delegate void __CAddressForm_RefreshAddressEventHandler(bool a);

    /// <summary>
    /// Parameterless, like the RelationFormSaved and UserLogin delegates: the call carries no data
    /// in and returns none.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CBankRelationForm_SaveParentEventHandler();

    [ComVisible(false)]
    public delegate void __CCashReceivedGridHandler_NewStatusMessageEventHandler(string sMsg);
    [ComVisible(false)]
    public delegate void __CCashReceivedGridHandler_SaveConstituentEventHandler();

    /// <summary>
    /// The ref IBBTopObject lets a handler replace the object reference that was passed, because
    /// the source parameter is [In, Out].
    /// </summary>
    [ComVisible(false)]
    public delegate void __CEducationForm_AddCreatedConstituentEventHandler(ref IBBTopObject a);
    [ComVisible(false)]
    public delegate void __CEducationForm_RemoveCreatedConstituentEventHandler(ref IBBTopObject a);

    /// <summary>
    /// a arrives by ref together with two ref bools; all three are [In, Out] in
    /// __CGift.ConfirmMatchingGift, so each assignment reaches the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CGift_ConfirmMatchingGiftEventHandler(ref _IBBMatchingGift a, ref bool b, ref bool c);
    [ComVisible(false)]
    public delegate void __CGift_DisplayMessageEventHandler(string a, bbVbMsgBoxStyle b);
    /// <summary>
    /// a is a ref object marshaled as a VARIANT, so a handler may store any VARIANT-compatible
    /// value in it; b is the paired ref flag.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CGift_PromptForAssignmentDataEventHandler(ref object a, ref bool b);
    /// <summary>
    /// Only a is by value; b and c are written back, so a handler answers through the
    /// bbVbMsgBoxResult and the CGiftAppealPrompt reference.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CGift_PromptToAddAppealEventHandler(string a, ref bbVbMsgBoxResult b, ref CGiftAppealPrompt c);
    [ComVisible(false)]
    public delegate void __CGift_PromptToAddSolicitorEventHandler(ref bbVbMsgBoxResult a);
    /// <summary>
    /// CGift a is by value: a handler can call into the gift object but cannot swap it, and it
    /// reports back only through b.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CGift_PromptToCompleteGiftEventHandler(CGift a, ref bool b);

    [ComVisible(false)]
    public delegate void __CIndToIndForm_UpdateSpouseInfoEventHandler(bool ALink);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_AddCreatedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_RemoveCreatedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_AddDeletedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_RemoveDeletedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_OpenIndividualEventHandler(int Id);
    [ComVisible(false)]
    public delegate void __CIndToIndForm_RelationFormSavedEventHandler();

    [ComVisible(false)]
    public delegate void __CIndToOrgForm_AddCreatedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToOrgForm_RemoveCreatedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToOrgForm_AddDeletedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToOrgForm_RemoveDeletedConstituentEventHandler(ref IBBTopObject Child);
    [ComVisible(false)]
    public delegate void __CIndToOrgForm_RelationFormSavedEventHandler();

    [ComVisible(false)]
    public delegate void __CMediaForm_RefreshGridEventHandler(int pVal);
    [ComVisible(false)]
    public delegate void __CMediaForm_SetDefaultValuesEventHandler(ref IBBMedia pVal);

    /// <summary>
    /// Unlike __CGift_DisplayMessageEventHandler, this one adds ref c, so a handler can return a
    /// bbVbMsgBoxResult to the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CMembership_DisplayMessageEventHandler(string a, bbVbMsgBoxStyle b, ref bbVbMsgBoxResult c);

    [ComVisible(false)]
    public delegate void __CMembershipTransaction_PromptToAddGiftEventHandler(ref bbVbMsgBoxResult pResult);
    [ComVisible(false)]
    public delegate void __CMembershipTransaction_PromptToAddSoftCreditEventHandler(ref bbVbMsgBoxResult pResult);
    [ComVisible(false)]
    public delegate void __CMembershipTransaction_DisplayMessageEventHandler(string sMessage, bbVbMsgBoxStyle eDisplayStyle, ref bbVbMsgBoxResult pResult);
    /// <summary>
    /// All three parameters are ref, matching ShowGiftForm's [In, Out] list, so a handler may
    /// replace the data object and both flags.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CMembershipTransaction_ShowGiftFormEventHandler(ref IBBDataObject pGiftDataObj, ref bool pbCreditHonoraryName, ref bool pbShowNameFormatting);

    [ComVisible(false)]
    public delegate void __CNotepadForm_RefreshGridEventHandler(int nRow);

    [ComVisible(false)]
    public delegate void __COrgToIndForm_AddCreatedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToIndForm_RemoveCreatedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToIndForm_AddDeletedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToIndForm_RemoveDeletedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToIndForm_RelationFormSavedEventHandler();

    [ComVisible(false)]
    public delegate void __COrgToOrgForm_AddCreatedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToOrgForm_RemoveCreatedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToOrgForm_AddDeletedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToOrgForm_RemoveDeletedConstituentEventHandler(ref IBBTopObject IndividualId);
    [ComVisible(false)]
    public delegate void __COrgToOrgForm_RelationFormSavedEventHandler();

    [ComVisible(false)]
    public delegate void __CRecord_UpdateSpouseNameEventHandler(string bstrSpouseName);
    /// <summary>
    /// pConsDataObj and pbSetGeneratesGivingAccepted are both written back through the source's
    /// [In, Out] parameters.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CRecord_ShowFinancialInfoEventHandler(ref IBBDataObject pConsDataObj, ref bool pbSetGeneratesGivingAccepted);
    /// <summary>
    /// sMsg is read only; pbContinue is the value the caller reads after the handler returns.
    /// </summary>
    [ComVisible(false)]
    public delegate void __CRecord_ShowConvertMessageEventHandler(string sMsg, ref bool pbContinue);

    [ComVisible(false)]
    public delegate void __CTributeForm_UpdateSpouseInfoEventHandler(bool bShowForm);

    /// <summary>
    /// blnReject is the only ref here; varAttribute is an object passed by value, so a handler's
    /// assignment to it is not seen by the caller.
    /// </summary>
    [ComVisible(false)]
    public delegate void __MailVBARecord_BeforeProcessEventHandler(int varBatch, string bstrFunction, int varNewRecurTransParentId, ref bool blnReject, object varAttribute);
    /// <summary>
    /// Every parameter is by value; bstrNewTransactionId arrives as a string and varAttribute as an
    /// object, and neither is returned.
    /// </summary>
    [ComVisible(false)]
    public delegate void __MailVBARecord_AfterProcessEventHandler(int intBatchNumber, string bstrFunction, int varNewRecurTransId, string bstrNewTransactionId, object varAttribute);

    /// <summary>
    /// UserLogin and UserLogout take no arguments, so a handler learns only that the call happened.
    /// </summary>
    [ComVisible(false)]
    public delegate void __REApplicationMT_UserLoginEventHandler();
    [ComVisible(false)]
    public delegate void __REApplicationMT_UserLogoutEventHandler();
}
