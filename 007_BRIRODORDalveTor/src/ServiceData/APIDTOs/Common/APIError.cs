/*
 * Numbered error codes for API responses, each paired through System.ComponentModel's
 * DescriptionAttribute with the message text that explains it. The validation and business-rule
 * codes run from 1 to 51 without gaps. Two generic failures sit apart at 1000 and 1001. Three
 * descriptions contain composite-format slots such as {0}, so their text needs values filled in
 * before it reads as a complete message.
 */
using System.ComponentModel;

namespace BRIRODOR.DalveTor.ServiceData.APIDTOs.Common
{
    /// <summary>
    /// Every member has an explicit value, so reordering or inserting members never changes an
    /// existing code; the number identifies the error, not the member's position.
    /// </summary>
    public enum APIError
    {
        [Description("Request parameter is null")]
        RequestIsNull = 1,

        /// <summary>
        /// Null and empty inputs get separate codes: a null parcel ID list maps to 2 and an empty
        /// one to 3, and parcel lists use 11 and 12 the same way.
        /// </summary>
        [Description("Parcel ID list is null")]
        ParcelIdListIsNull = 2,

        [Description("Parcel ID list is empty")]
        ParcelIdListIsEmpty = 3,

        [Description("Parcel ID not exists")]
        ParcelIdNotExists = 4,

        [Description("Access denied for this parcel ID")]
        AccessDeniedForParcelId = 5,

        [Description("Parcel with this ID has different status than PRINTED")]
        ParcelStatusIsNotPrinted = 6,

        [Description("Missing parcel data in request")]
        MissingRequestParcelData = 7,

        /// <summary>
        /// Zero passes this rule; only a negative COD amount, such as -1, matches this code.
        /// </summary>
        [Description("COD amount has to be >= 0")]
        CODAmountHasToBeGreaterOrEqualToZero = 8,

        [Description("Parcel number not exists")]
        ParcelNumberNotExists = 9,

        [Description("Parcel number was not assigned yet")]
        ParcelNumberWasNotAssignedYet = 10,

        [Description("Parcel list is null")]
        ParcelListIsNull = 11,

        [Description("Parcel list is empty")]
        ParcelListIsEmpty = 12,

        [Description("Parcel validation issue")]
        ParcelValidationIssue = 13,

        [Description("User not exists")]
        UserNotExists = 14,

        [Description("User is not authorized to access parcel")]
        UserIsNotAuthorizedToAccessParcel = 15,

        [Description("Label is empty")]
        LabelIsEmpty = 16,

        [Description("There are no parcel numbers")]
        ThereAreNoParcelNumbers = 17,

        [Description("Parcel label is already generated")]
        ParcelLabelIsAlreadyGenerated = 18,

        [Description("Parcel number generator failed")]
        ParcelNumberGeneratorFailed = 19,

        [Description("Parcel numbers were not generated")]
        ParcelNumbersWereNotGenerated = 20,

        [Description("There are no printable labels")]
        ThereAreNoPrintableLabels = 21,

        [Description("Count of parcels for deleting is out of limit")]
        CountOfParcelsForDeletingIsOutOfLimit = 22,

        [Description("The house number cannot be 0")]
        HouseNumberCannotBeZero = 23,

        [Description("Wrong print date interval")]
        WrongPrintDateInterval = 24,

        [Description("Wrong pickup date interval")]
        WrongPickupDateInterval = 25,

        [Description("Parcel not found with current settings")]
        ParcelNotFound = 26,

        [Description("User is not authorized to access to Client")]
        UserIsNotAuthorizedToAccessClientRole = 27,

        /// <summary>
        /// By its message, the INS service allows only a count of exactly 1.
        /// </summary>
        [Description("The Count must be 1 because of the INS service")]
        TheCountMustBeOneBecauseOfTheINSService = 28,

        /// <summary>
        /// By the message, both bounds are inclusive: 1 and 99 are accepted, while 0 and 100 are
        /// not.
        /// </summary>
        [Description("Parcel(s) count must be between 1 and 99")]
        ParcelsCountMustBeBetweenOneAndNinetyNine = 29,

        [Description("FSS service is not available without FDS")]
        FssServiceIsNotAvailableWithoutFDS = 30,

        /// <summary>
        /// Takes two format arguments, the repeat count and then the window in minutes; formatting
        /// with 3 and 10 gives "Same request sent 3 times within last 10 minutes".
        /// </summary>
        [Description("Same request sent {0} times within last {1} minutes")]
        SameRequestSentXTimesWithinLastXMinutes = 31,

        [Description("The ClientReference field is required")]
        TheClientReferenceFieldIsRequired = 32,

        [Description("The Content field is required")]
        TheContentFieldIsRequired = 33,

        [Description("The value of the TypeOfPrinter parameter is invalid")]
        TheValueOfTheTypeOfPrinterParameterIsInvalid = 34,

        [Description("Parcel numbers are inconsistent")]
        InconsistentParcelNumbers = 35,

        [Description("Has duplicated parcel numbers")]
        HasDuplicatedParcelNumbers = 36,

        [Description("Parcel numbers already contain used parcel numbers")]
        AlreadyContainUsedParcelNumbers = 37,

        [Description("Has invalid client numbers in request data")]
        InvalidClientNumbers = 38,

        [Description("Has invalid parcel numbers in request data")]
        InvalidParcelNumbers = 39,

        [Description("Invalid parcel number length")]
        InvalidParcelNumbersLength = 40,

        [Description("Missing PSS or PRS service for LabellessParcelLocker pickup type")]
        MissingServiceForLabellessParcelLocker = 41,

        [Description("Missing or not valid pickup point Id")]
        MissingOrNotValidPickupPoint = 42,

        /// <summary>
        /// The {0} slot takes the client value named in the message; code 44 below uses the same
        /// pattern.
        /// </summary>
        [Description("Missing SenderIdentityCardNumber for RS client {0}")]
        MissingSenderIdentityCardNumberForRSCountry = 43,

        [Description("Missing Content for RS client {0}")]
        MissingContentForRSCountry = 44,

        [Description("Invalid or missing input parameter")]
        InvalidOrMissingInputParameter = 45,

        [Description("Parcel already delivered")]
        ParcelAlreadyDelivered = 46,

        [Description("Invalid or missing token")]
        InvalidOrMissingToken = 47,

        [Description("Invalid COD currency ISO code")]
        InvalidCODCurrencyISOCode = 48,

        /// <summary>
        /// By the message, 50 parcels are allowed and 51 are too many.
        /// </summary>
        [Description("Too many parcels, maximum 50 allowed")]
        TooManyParcels = 49,

        [Description("Response parameter is null")]
        ResponseParameterNull = 50,

        [Description("Dispatch list not found")]
        DispatchListNotFound = 51,

        /// <summary>
        /// Codes from 1000 up are kept apart from the rule-specific codes above, for failures not
        /// tied to one input check.
        /// </summary>
        [Description("Unexpected exception happened")]
        UnexpectedException = 1000,

        [Description("Internal Problem")]
        InternalProblem = 1001,
    }
}
