/*
 * JSON converter that lets a SendData be read without knowing its parameter type in advance.
 * Reading looks for ParameterType, builds the matching SendData<T> and copies its Parameter into
 * the untyped Value. Writing serializes the runtime type, so the derived fields are kept.
 */
using System.Text.Json;
using System.Text.Json.Serialization;

namespace DrarivanTwainBridge
{
    public class SendDataConverter : JsonConverter<SendData>
    {
        public override SendData Read(ref Utf8JsonReader reader, System.Type typeToConvert, JsonSerializerOptions options)
        {
            if (reader.TokenType != JsonTokenType.StartObject)
            {
                throw new JsonException();
            }

            using (var jsonDocument = JsonDocument.ParseValue(ref reader))
            {
                if (!jsonDocument.RootElement.TryGetProperty("ParameterType", out JsonElement type))
                {
                    // A message with no parameter is read as the base type, so its Value stays
                    // null.
                    return JsonSerializer.Deserialize<SendData>(jsonDocument.RootElement.GetRawText());
                }

                // The name is assembly-qualified, as SendData<T> writes it. For example, a bool
                // parameter gives SendData<bool>, and Value then holds the boxed bool.
                var resultType = System.Type.GetType(type.GetString());
                var convertedType = typeof(SendData<>).MakeGenericType(resultType);
                var sendData = (SendData)JsonSerializer.Deserialize(jsonDocument.RootElement.GetRawText(), convertedType, options);
                sendData.Value = convertedType.GetProperty("Parameter").GetValue(sendData);
                return sendData;
            }
        }

        public override void Write(Utf8JsonWriter writer, SendData value, JsonSerializerOptions options)
        {
            // Serialize with a copy of the options that lacks this converter, so it is not called again.
            var innerOptions = new JsonSerializerOptions(options);
            innerOptions.Converters.Remove(this);
            JsonSerializer.Serialize(writer, value, value.GetType(), innerOptions);
        }
    }
}
