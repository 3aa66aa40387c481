/*
 * Checks JiraResponseDeserializer against JSON bodies shaped like JIRA REST answers. Json wraps a
 * string in a RestResponse with a JSON content type and a status, so the deserializer and
 * HandleRestGeneralError read it as they would a server reply. The first test covers issue fields:
 * keys with a known type become DTOs, while other keys stay as dictionaries, JsonArray, booleans
 * or strings. It also checks that comments and the changelog become typed objects with their
 * offsets kept. The other tests cover create metadata and the conversion of an error body into a
 * RestException.
 */
using System;
using System.Collections.Generic;
using System.Net;
using brateRo.Common.Exceptions;
using brateRo.JIRA.Rest.Deserialization;
using brateRo.JIRA.Rest.Extensions;
using brateRo.JIRA.Rest.ResponseDTO;
using RestSharp;
using Xunit;

namespace brateRo.JIRA.Rest.Tests
{
    public class JiraResponseDeserializerTests
    {
        /// <summary>
        /// xunit creates a new class instance for each test, so every test gets a fresh
        /// deserializer.
        /// </summary>
        private readonly JiraResponseDeserializer _deserializer = new JiraResponseDeserializer();

        private static IRestResponse Json(string content, HttpStatusCode status = HttpStatusCode.OK)
        {
            // StatusDescription is the enum name, for example "BadRequest" for 400.
            return new RestResponse { Content = content, ContentType = "application/json;charset=UTF-8", StatusCode = status, StatusDescription = status.ToString() };
        }

        [Fact]
        public void IssueFieldsAreTypedForTheMappedKeysAndLooseForTheOthers()
        {
            var issue = _deserializer.Deserialize<Issue>(Json(@"{""id"":""10001"",""key"":""SYNC-2"",""fields"":{
                ""status"":{""id"":""3"",""name"":""In Progress""},""priority"":{""id"":""2"",""name"":""Medium""},
                ""fixVersions"":[{""id"":""7"",""name"":""1.0""}],""customfield_10100"":{""id"":""10201"",""value"":""Major""},
                ""labels"":[""ui"",""login""],""flagged"":true,""updated"":""2024-01-02T10:00:00.000+0200"",
                ""comment"":{""comments"":[{""id"":""5"",""body"":""Seen"",""updateAuthor"":{""name"":""jdoe"",""active"":true},""created"":""2024-01-02T10:00:00.000+0200"",""updated"":""2024-01-02T11:30:00.000-0530""}]}},
                ""changelog"":{""histories"":[{""created"":""2024-01-02T10:00:00.000+0000"",""items"":[{""field"":""priority"",""fromString"":""Low"",""toString"":""Medium""}]}]}}"));

            Assert.Equal("3", Assert.IsType<Status>(issue.Fields["status"]).Id);
            Assert.Equal("Medium", Assert.IsType<Priority>(issue.Fields["priority"]).Name);
            Assert.Equal("1.0", Assert.IsType<List<ResponseDTO.Version>>(issue.Fields["fixVersions"])[0].Name);
            // customfield_10100 has no typed mapping, so it stays a dictionary of its JSON
            // properties.
            Assert.Equal("10201", Assert.IsType<Dictionary<string, object>>(issue.Fields["customfield_10100"])["id"]);
            // A JSON array of plain strings under an unmapped key becomes JsonArray, not a typed
            // list.
            Assert.Equal(new object[] { "ui", "login" }, Assert.IsType<JsonArray>(issue.Fields["labels"]));
            Assert.Equal(true, issue.Fields["flagged"]);
            // An unmapped date stays the raw string, while the comment dates below are parsed into
            // DateTimeOffset.
            Assert.Equal("2024-01-02T10:00:00.000+0200", issue.Fields["updated"]);

            var comment = Assert.Single(issue.Comments);
            Assert.Equal("jdoe", comment.UpdateAuthor.Name);
            Assert.Equal(new DateTimeOffset(2024, 1, 2, 10, 0, 0, TimeSpan.FromHours(2)), comment.Created);
            // The offset -0530 parses with both hours and minutes negative.
            Assert.Equal(new TimeSpan(-5, -30, 0), comment.Updated.Offset);

            var change = Assert.Single(Assert.Single(issue.Changelog.Histories).Items);
            // These properties hold the JSON fromString and toString values.
            Assert.Equal("Low", change.FromStringValue);
            Assert.Equal("Medium", change.ToStringValue);
        }

        [Fact]
        public void CreateMetadataFillsTheInterfaceListsWithConcreteTypes()
        {
            var metadata = _deserializer.Deserialize<Metadata>(Json(@"{""projects"":[{""id"":""10000"",""key"":""SYNC"",""issuetypes"":[{""id"":""1"",""name"":""Bug"",""subtask"":false,
                ""fields"":{""customfield_10100"":{""required"":true,""name"":""Severity"",""schema"":{""type"":""option"",""customId"":10100},
                ""allowedValues"":[{""id"":""10200"",""value"":""Critical""}]}}}]}]}"));

            var project = Assert.Single(metadata.ProjectsList);
            // The project id comes as the string "10000" and is read as the integer 10000.
            Assert.Equal(10000, project.Id);
            var field = Assert.Single(project.IssueTypesList).FieldsDictionary["customfield_10100"];
            Assert.True(field.IsRequired);
            // The schema's numeric customId is read back as the string "10100".
            Assert.Equal("10100", field.Schema["customId"]);
            // AllowedValuesAsDictionary maps each allowed value's id to its value text.
            Assert.Equal("Critical", field.AllowedValuesAsDictionary()["10200"]);
        }

        [Fact]
        public void AnErrorAnswerThrowsWithJirasMessagesAndFieldErrors()
        {
            var response = Json(@"{""errorMessages"":[""Issue Does Not Exist""],""errors"":{""summary"":""You must specify a summary.""}}", HttpStatusCode.BadRequest);

            // For a 400 answer the message starts with the given text, followed by the status
            // code, each errorMessages entry, and each errors entry as "key: message".
            var error = Assert.Throws<RestException>(() => response.HandleRestGeneralError("Error while receiving item.", _deserializer));

            Assert.StartsWith("Error while receiving item.", error.Message);
            Assert.Contains("400", error.Message);
            Assert.Contains("Issue Does Not Exist", error.Message);
            Assert.Contains("summary: You must specify a summary.", error.Message);
        }
    }
}
