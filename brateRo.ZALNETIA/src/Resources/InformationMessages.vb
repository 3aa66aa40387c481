' Holds the user-facing message texts as string constants, so callers format them by name instead
' of repeating the wording. Most are composite format strings where {0}, {1} and so on are filled
' by position. The number and order of arguments at each call must therefore match the
' placeholders in that text.
Namespace Resources
Public Class InformationMessages

    Public Const BugToDeleteNotFind As String = "Unable to find the work item to be deleted: Id={0}."

    Public Const CannotConvertFieldValueToType As String =
    "Cannot convert the value of the {0} field ({1}) to the {2} type. {3}"

    Public Const ConnectionError As String =
    "An error occurred while connecting to the ALM/QAComplete server: {0}"

    Public Const DoNotHasAccessForSyncing As String =
            "You are not authorized to use the brateRo extension of ALM/QAComplete."


    ''' <summary>
    ''' The add, delete, get, load and update error texts end in {0}{1} with nothing between them.
    ''' Any separator between the summary and the appended detail must come from the arguments. For
    ''' example, passing a line break as {0} and an exception message as {1} puts the detail on its
    ''' own line.
    ''' </summary>
    Public Const ErrorAddSPBug As String = "Failed to add an ALM/QAComplete item.{0}{1}"

    Public Const ErrorAddSPTestCase As String = "Failed to add an ALM/QAComplete test case.{0}{1}"

    Public Const ErrorAddSPFunctionalSpec As String = "Failed to add an ALM/QAComplete requirement.{0}{1}"

    ''' <summary>
    ''' These two texts differ from CannotConvertFieldValueToType only in the note on conversion
    ''' direction. Their placeholders follow the same wording: field name, value, target type, then
    ''' extra detail.
    ''' </summary>
    Public Const ErrorConvertFieldValueFromSyncObject As String =
        "Failed to convert the value of the {0} field ({1}) to the {2} type (converting internal data to the ALM/QAComplete format). {3}"

    Public Const ErrorConvertFieldValueToSyncObject As String =
        "Failed to convert the value of the {0} fied ({1}) to the {2} type (converting an ALM/QAComplete item to internal data). {3}"

    Public Const ErrorDeleteSPBug As String =
        "Failed to delete an ALM/QAComplete item.{0}{1}"

    Public Const ErrorDeleteSPTestCase As String =
        "Failed to delete an ALM/QAComplete test case.{0}{1}"

    Public Const ErrorDeleteSPFunctionalSpecs As String =
        "Failed to delete an ALM/QAComplete requirement.{0}{1}"

    Public Const ErrorFillAuthenticationDataPsWS As String =
        "Failed to send authentication data to the ALM/QAComplete web service.{0}{1}"

    Public Const ErrorGetSPBug As String =
        "Failed to obtain information on an ALM/QAComplete item.{0}{1}"

    Public Const ErrorGetSPTestCase As String =
    "Failed to obtain information on an ALM/QAComplete test case.{0}{1}"

    Public Const ErrorGetSPFunctionalSpecs As String =
        "Failed to obtain information on an ALM/QAComplete requirement.{0}{1}"

    Public Const ErrorLoadSPBugsByCriteria As String =
        "Failed to find and load items by criteria.{0}{1}"

    Public Const ErrorLoadSPTestCasesByCriteria As String =
    "Failed to find and load test cases by criteria.{0}{1}"

    Public Const ErrorLoadSPFunctionalSpecsByCriteria As String =
        "Failed to find and load requirements by criteria.{0}{1}"

    Public Const ErrorUpdateSPBug As String =
        "Failed to update an ALM/QAComplete item.{0}{1}"

    Public Const ErrorUpdateSPTestCase As String =
    "Failed to update an ALM/QAComplete test case.{0}{1}"

    Public Const ErrorUpdateSPFunctionalSpecs As String =
        "Failed to update an ALM/QAComplete requirement.{0}{1}"

    ''' <summary>
    ''' By the wording, {0} takes the record count and {1} the elapsed seconds.
    ''' </summary>
    Public Const LoadRecords As String =
            "Loaded {0} records for {1} seconds from ALM/QAComplete."

    ''' <summary>
    ''' This text and InvalidConnectionUri have no placeholders, so formatting them with arguments
    ''' leaves the text unchanged.
    ''' </summary>
    Public Const SettingEntityNameValueWrong As String =
    "Failed to set the ALM\QAComplete item type. Use one of the following values: Defects, Bugs, TestCases, Test Cases, Requirements, FunctionalSpecs."

    Public Const InvalidConnectionUri As String =
            "Connection URI is not valid"

    Public Const NoteUpdateError As String =
            "Unable to update the note. Please check that the note id and the note body are specified."

    Public Const UnableToRemoveAttachment As String = "Unable to remove an attachment with id '{0}'. An exception was thrown: {1}."

    Public Const UnableToAddAttachment As String = "Unable to add an attachment to the '{0}' entity with ID '{1}', the file name: '{2}'. An exception was thrown: '{3}'."

    ''' <summary>
    ''' As in the error texts above, {0}{1} has no separator between them.
    ''' </summary>
    Public Const SimpleSoapError As String = "ALM/QAComplete Service error message: {0}{1}"

    Public Const ItemIsLocked As String = "Item with Id {0} is locked, skipping."


End Class
End Namespace
