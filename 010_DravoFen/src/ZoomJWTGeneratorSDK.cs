/*
 * Creates and checks HMAC-SHA256 JSON Web Tokens carrying a key, a fixed role and meeting number,
 * an issue time and an expiry two hours later. GetToken joins a header that is built once and
 * cached with a payload rebuilt on each call, signs the joined text with the secret and appends
 * the base64url signature. IsValidToken recomputes that signature from a token's first two parts
 * and, if it matches, decodes the payload and accepts the token only while its exp lies in the
 * future. Text is converted as UTF-8, and all base64 is URL-safe with its padding stripped.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using Newtonsoft.Json;
using System.Text;


namespace DravoFen
{
    public class ZoomJWTGeneratorSDK
    {
        /// <summary>
        /// The key is written into both appKey and sdkKey of every payload; only sdkSecret keys the
        /// signature.
        /// </summary>
        private string sdkKey { get; set; }
        private string sdkSecret { get; set; }


        // Header
        private string _header { get; set; }
        /// <summary>
        /// The header is constant, so it is built on first read and reused afterwards.
        /// </summary>
        private string Header
        {
            get
            {
                if (string.IsNullOrEmpty(_header))
                    _header = GetHeader();

                return _header;
            }
        }

        // Payload
        /// <summary>
        /// The payload is built afresh on every read, so each GetToken call carries its own iat
        /// and exp.
        /// </summary>
        private string Payload
        {
            get
            {
                return GetPayload();
            }
        }

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="apiKey"></param>
        /// <param name="apiSecret"></param>
        public ZoomJWTGeneratorSDK(string apiKey, string apiSecret)
        {
            // The parameters keep the apiKey and apiSecret names but are stored as sdkKey and
            // sdkSecret, which GetPayload and the signing read.
            this.sdkKey = apiKey;
            this.sdkSecret = apiSecret;
        }


/// <summary>
/// One UTF-8 instance serves signing and decoding alike, so the bytes that are signed and the bytes
/// that are checked match.
/// </summary>
private System.Text.UTF8Encoding encoding = new System.Text.UTF8Encoding();


        /// <summary>
        /// Get Token
        /// </summary>
        /// <returns></returns>
        public string GetToken()
        {
            // Every call reads a new payload, so iat and exp advance with the clock and each
            // token's signature differs.
            string header = this.Header;
            string payload = this.Payload;
            // The signature covers the encoded header and payload joined by a dot, the same text
            // IsValidToken rebuilds from a token's first two parts.
            string signature = GetHMAC256Signature(header + "." + payload, sdkSecret);
            string JWT = header + "." + payload + "." + signature;

            return JWT;
        }

        /// <summary>
        /// Check Token
        /// </summary>
        /// <param name="token"></param>
        /// <returns></returns>
        public bool IsValidToken(string token)
        {
            try
            {
                // A null or malformed token throws somewhere below, and the catch turns that into
                // false.
                List<string> jwt_parts = token.Split('.').ToList();

                // Should contain 3 parts
                if (jwt_parts.Count == 3)
                {
                    string header_payload = jwt_parts[0] + "." + jwt_parts[1];
                    string hmac = jwt_parts[2];
                    string checkHmac = GetHMAC256Signature(header_payload, sdkSecret);

                    // Padding is restored to a multiple of four, so a 30-character part becomes
                    // 32. Only exp is compared with the current time; iat and tokenExp are not
                    // checked.
                    if (hmac == checkHmac) // and not expired
                        return JsonConvert.DeserializeObject<JWTPayload>(encoding.GetString(Convert.FromBase64String(jwt_parts[1].Replace('_', '/').Replace('-', '+').PadRight((jwt_parts[1].Length + 3) / 4 * 4, '=')))).exp > GetUnixTimeStamp(0);
                }
            }
            catch (Exception)
            {
            }

            return false;
        }

        /// <summary>
        /// Get HMAC256 Signature
        /// </summary>
        /// <param name="message"></param>
        /// <param name="secret"></param>
        /// <returns></returns>
        private string GetHMAC256Signature(string message, string secret)
        {
            // The secret's UTF-8 bytes are the HMAC key, and the message is hashed as UTF-8.
            byte[] keyBuf = encoding.GetBytes(secret);
            byte[] messageBuf = encoding.GetBytes(message);
            using (var hmacSHA256 = new HMACSHA256(keyBuf))
            {
                byte[] hashBuffer = hmacSHA256.ComputeHash(messageBuf);
                return ByteToBase64String(hashBuffer);
            }
        }

        /// <summary>
        /// Get header
        /// </summary>
        /// <returns></returns>
        private string GetHeader()
        {
            // The same constant header as in the plain API-token generator, declaring HMAC-SHA256.
            JWTHeader header = new JWTHeader()
            {
                alg = "HS256",
                typ = "JWT"
            };

            string json = JsonConvert.SerializeObject(header);
            string base64 = StringToBase64String(json);

            return base64;
        }

        /// <summary>
        /// Get Payload
        /// </summary>
        /// <returns></returns>
        private string GetPayload()
        {
            // exp is computed once and reused for tokenExp, so the two always match. iat comes
            // from a later clock read, so exp minus iat is 7200, or 7199 if a second boundary
            // passes between the two calls.
            long exp = GetUnixTimeStamp(2);
            // role and mn are the same fixed strings on every token, so only the time fields
            // change from one call to the next.
            JWTPayload payload = new JWTPayload()
            {
                appKey = sdkKey,
                sdkKey = sdkKey,
                exp = exp,
                tokenExp = exp,
                iat = GetUnixTimeStamp(0),
                role = "0",
                mn = "<meeting-number>"  // zoom API meeting #
            };

            string json = JsonConvert.SerializeObject(payload);
            string base64 = StringToBase64String(json);

            return base64;
        }

        /// <summary>
        /// Get Unix Time Stamp
        /// </summary>
        /// <param name="hours"></param>
        /// <returns></returns>
        private long GetUnixTimeStamp(int hours = 2)
        {
            // Whole Unix seconds, shifted by the given number of hours; 0 means now, and 2 means
            // 7200 seconds ahead.
            var epoch = new DateTime(1970, 1, 1).Ticks;
            var utcdate = DateTime.UtcNow.AddHours(hours);
            var diff = (utcdate.Ticks - epoch) / TimeSpan.TicksPerSecond; ;

            return diff;
        }

        /// <summary>
        /// Convert string to base64 string
        /// </summary>
        /// <param name="plainText"></param>
        /// <returns></returns>
        private string StringToBase64String(string plainText)
        {
            byte[] buffer = encoding.GetBytes(plainText);
            return ByteToBase64String(buffer);
        }

        /// <summary>
        /// Convert byte array to base64 string
        /// </summary>
        /// <param name="bytes"></param>
        /// <returns></returns>
        private string ByteToBase64String(byte[] bytes)
        {
            // Standard base64 with the padding trimmed, '/' turned into '_' and '+' into '-'.
            return Convert.ToBase64String(bytes).TrimEnd('=').Replace("/", "_").Replace("+", "-");
        }


        // JWT Header Class
        private class JWTHeader
        {
            public string alg { get; set; }
            public string typ { get; set; }
        }

        // JWT Payload Class
        private class JWTPayload
        {
            /// <summary>
            /// IsValidToken deserializes into this class as well but reads only exp from it.
            /// </summary>
            public string appKey { get; set; }
            public string sdkKey { get; set; }
            public string mn { get; set; }
            public string role { get; set; }
            public long iat { get; set; }
            public long exp { get; set; }
            public long tokenExp { get; set; }
        }
    }
}
