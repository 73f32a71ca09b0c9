/*
 * Answers a request carrying an id_number query value with JSON record data for that value.
 * OnFileRequested passes the value to DoProcess, which calls GetPOPInfoByPID_x directly when
 * RND_Webservice.m_int_key_id is nonzero. If m_int_key_id is zero, or the direct call gives null
 * or IsError true, DoLongProcess runs a fixed chain of reader and authorization steps before
 * making the same lookup. Each step reports through the shared static RND_Webservice.rc. The
 * result, or an error object, is written as indented JSON into a memory stream set on the
 * response.
 */
using HardwareAgent.Util;
using MiniHttpd;
using Newtonsoft.Json;
using System.IO;
using WebServiceSource;

namespace MiniHttpdApp
{
    public class PopInfoFile : IFile
    {
        private string name;
        private IDirectory parent;
        /// <summary>
        /// Kept as a field so Dispose can close it; each request replaces it with a new writer.
        /// </summary>
        private StreamWriter writer;

        public PopInfoFile(string name, IDirectory parent)
        {
            this.name = name;
            this.parent = parent;
        }

        /// <summary>
        /// The direct lookup is only a shortcut: a null or failed result drops to the full sequence
        /// rather than being returned.
        /// </summary>
        private object DoProcess(string pid)
        {
            if(RND_Webservice.m_int_key_id == 0)
            {
                return DoLongProcess(pid);
            }
            else
            {
                WebServiceSource.PopService.PopDataOut popData = WebServiceSource.CallWebService.GetPOPInfoByPID_x(pid);
                if(popData == null || popData.IsError == true)
                {
                    return DoLongProcess(pid);
                }
                else
                {
                    return popData;
                }
                    
            }
        }

        /// <summary>
        /// Steps run in a fixed order, and after each one a nonzero rc returns an anonymous object
        /// with IsError true and a message naming that step, so no later step runs.
        /// </summary>
        private object DoLongProcess(string pid)
        {
            RND_Webservice.list_reader_x();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "No readers found." };
            }
            RND_Webservice.open_reader_x();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Reader cannot be open." };
            }
            RND_Webservice.get_pid();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Cannot read PID." };
            }
            RND_Webservice.GetCard_CID();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Cannot read CID." };
            }
            RND_Webservice.request_random();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Cannot create random string." };
            }
            RND_Webservice.get_adm_info();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Cannot get authorization" };
            }
            RND_Webservice.verify_pin2();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "PIN2 verification failed" };
            }
            RND_Webservice.Get_MatchStatus();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Status does not match." };
            }
            RND_Webservice.envelope_gms();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Cannot evelop GMS." };
            }
            RND_Webservice.AuthenWebService_x();
            if (RND_Webservice.rc != 0)
            {
                return new { IsError = true, message = "Webservice authorization failed." };
            }
            // Reached only after all ten steps leave rc at zero; the lookup result is returned
            // unchecked.
            return WebServiceSource.CallWebService.GetPOPInfoByPID_x(pid);
        }

        public void OnFileRequested(HttpRequest request, IDirectory directory)
        {

            var id_number = request.Query["id_number"];
            var result = DoProcess(id_number);
            request.Response.ResponseContent = new MemoryStream();
            // The allowed origin is read from application settings, not from the request.
            request.Response.SetHeader("Access-Control-Allow-Origin", HardwareAgent.Properties.Settings.Default.AllowedOrigin);
            writer = new StreamWriter(request.Response.ResponseContent);
             // The serialized JSON passes through JsonUtil.EncodeNonAsciiCharacters before it is
             // written.
             writer.WriteLine(JsonUtil.EncodeNonAsciiCharacters(JsonConvert.SerializeObject(result, Formatting.Indented)));
            
            // The writer is not closed here, so without Flush its buffered text could stay in the
            // writer and never reach the memory stream.
            writer.Flush();
        }

        public string ContentType
        {
            get
            {
                return "application/json";
            }
        }
        
        public string Name
        {
            get
            {
                return name;
            }
        }

        public IDirectory Parent
        {
            get
            {
                return parent;
            }
        }

        /// <summary>
        /// Closes only the writer from the most recent request; closing a StreamWriter also closes
        /// the stream it wraps.
        /// </summary>
        public void Dispose()
        {
            if (writer != null)
            {
                writer.Close();
            }
        }
    }
}
