/*
 * Answers an HTTP request by looking up a person through CallWebService and returning the result
 * as JSON. OnFileRequested reads the id_number and user_id query values. DoProcess goes straight
 * to MapLinkage when CallWebService.rc_t_key is already set, or first runs a fixed chain of reader
 * calls. MapLinkage then fetches two result sets, merges them into a ResponseData and logs the
 * lookup. Every step reports through the static CallWebService.returnCode and output_json fields,
 * and the first checked failure stops the chain with an anonymous object holding isError and
 * errorMessage.
 */
using System;
using System.IO;
using System.Windows;
using MiniHttpd;
using Newtonsoft.Json;

using HardwareAgent.JsonData;
using TESTAMI;
using HardwareAgent.Util;
using HardwareAgent;

/*
    Class PopInfoFileLinkage ใช้สำหรับ  search ข้อมูล Linkage online ผ่าน web servie (SOAP)
    โดย Method DoProcess จะรับค่า param ส่งเข้า MapLinkage จะคืนค่าออกมา
    ค่าเป็น Json Relult ข้อมูล Linkage Person online
*/
namespace MiniHttpdApp
{
    //PopInfoFileLinkage : linkage web service online
    public class PopInfoFileLinkage : IFile
    {
        private string name;
        private IDirectory parent;
        /// <summary>
        /// Kept as a field rather than a local so that Dispose can close the writer created by the
        /// most recent OnFileRequested call.
        /// </summary>
        private StreamWriter writer;

        public PopInfoFileLinkage(string name, IDirectory parent)
        {
            this.name = name;
            this.parent = parent;
        }

        private object DoProcess(string pid, string userid)
        {
            bool Readerresult = false;

            Console.WriteLine("reader Name:" + MainWindow.readerName);

            // A non-null rc_t_key skips the whole reader setup below; otherwise six calls run in a
            // fixed order, and the first one that fails ends the request.
            if (CallWebService.rc_t_key != null)
            {
                Console.WriteLine("rc_t_key != null");
                //call map การทำงาน Linkage
                return MapLinkage(pid, userid);
            }
            else
            {
                Console.WriteLine("rc_t_key == null");

                // returnCode is checked right after each call; a nonzero code returns an error
                // object. For example, if open_reader_2 leaves code 5, errorMessage becomes
                // "Action = open_reader_2 : return code = 5". There is no try/catch here, so an
                // exception from these calls propagates out of OnFileRequested.
                CallWebService.list_reader_1();
                if (CallWebService.returnCode != 0)
                {
                    MessageBox.Show("Action = list_reader_1 : return code = " + CallWebService.returnCode);
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = list_reader_1 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                CallWebService.open_reader_2(MainWindow.readerName);
                if (CallWebService.returnCode != 0)
                {
                    MessageBox.Show("Action = open_reader_2 : return code = " + CallWebService.returnCode);
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = open_reader_2 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }
                // For send_9080_3, send_9081_5 and send_5090_6, a true return value counts as
                // failure just like a nonzero returnCode, and these branches return the error
                // without showing a MessageBox.
                Readerresult = CallWebService.send_9080_3();
                if ((CallWebService.returnCode != 0) || Readerresult)
                {
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = send_9080_3 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                CallWebService.send_pincode_4();
                if (CallWebService.returnCode != 0)
                {
                    MessageBox.Show("Action = send_pincode_4 : return code = " + CallWebService.returnCode);
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = send_pincode_4 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }
                Readerresult = CallWebService.send_9081_5();
                if ((CallWebService.returnCode != 0) || Readerresult)
                {
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = send_9081_5 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                Readerresult = CallWebService.send_5090_6();
                if ((CallWebService.returnCode != 0) || Readerresult)
                {
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = send_5090_6 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                //call map การทำงาน Linkage
                return MapLinkage(pid, userid);
            }
        }

        /// <summary>
        /// Static and free of instance state. It makes two send_5000_8 calls for the same pid:
        /// "001" feeds PersonalData and "008" feeds AddressData. Any exception raised inside the
        /// try is turned into the same isError shape by the catch.
        /// </summary>
        private static object MapLinkage(string pid, string userid)
        {
            string OfficerNotFoung = "";
            bool Result = false;
            try
            {
                //Map ค่าข้อมูล Name เข้าสู่ Class PersonalData
                //mapping with class PersonalData
                Result = CallWebService.send_5000_8(pid, "001");  //001
                if ((CallWebService.returnCode != 0) || Result)
                {

                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = get Name send_5000_8 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                // output_json is deserialized here, before the second send_5000_8 call, because
                // that call reports through the same static field.
                PersonalData PersonalData1 = JsonConvert.DeserializeObject<PersonalData>(CallWebService.output_json);

                //map ค่าข้อมูล Address เข้าสู่ Class AddressData
                //mapping with class AddressData
                Result = CallWebService.send_5000_8(pid, "008");  //008
                // A failure on this second call discards the PersonalData already read, so the
                // caller receives only the error object.
                if ((CallWebService.returnCode != 0) || Result)
                {
                    OfficerNotFoung = CallWebService.officerrPID;

                    MessageBox.Show("Action = get Address send_5000_8 : return code = " + CallWebService.returnCode);
                    var returnresult1 = new
                    {
                        isError = true,
                        errorMessage = "Action = get Address send_5000_8 : return code = " + CallWebService.returnCode
                    };
                    return returnresult1;
                }

                AddressData AddressData1 = JsonConvert.DeserializeObject<AddressData>(CallWebService.output_json);

                Console.WriteLine("addressData:" + CallWebService.output_json);

                //Map ค่าทั้ง 2 
                ResponseData result = new ResponseData();
                // Only this success path sets code 200 and a message; the error objects carry just
                // isError and errorMessage.
                result.code = 200;
                result.message = "สำเร็จ";
                result.result = PersonalData1;
                // The address is assigned through result.result, so if the first JSON deserialized
                // to null, this line throws and the catch returns an error object. Logging runs
                // only after both calls succeed.
                result.result.address = AddressData1;

                //บันทึกเข้า Database
                LogWebService.insertloglinkage(pid, OfficerNotFoung, userid);

                //return JSON Result
                return result;
            }
            catch (Exception ex)
            {
                Console.WriteLine("Error :" + ex.Message);
                var returnresult1 = new
                {
                    isError = true,
                    errorMessage = "Error :" + ex.Message
                };
                return returnresult1;
            }
        }

        /// <summary>
        /// Both query values are passed to DoProcess without checks. The body holds either the
        /// ResponseData or an error object, because checked failures are returned rather than
        /// thrown.
        /// </summary>
        public void OnFileRequested(HttpRequest request, IDirectory directory)
        {
            /* 1. ดึง Parameter เข้ามาเก็บ
             * 2. ส่งพารามิเตอร์เข้าไปยัง DoProcess()
             * 3. รับค่า return JSON result
             */
            //1.
            string pid = request.Query["id_number"];
            string userid = request.Query["user_id"];

            //2.
            var result = DoProcess(pid, userid);

            //3. set Response Content
            request.Response.ResponseContent = new MemoryStream();
            // The allowed origin is read from application settings, so browsers accept
            // cross-origin calls only from that configured origin.
            request.Response.SetHeader("Access-Control-Allow-Origin", HardwareAgent.Properties.Settings.Default.AllowedOrigin);
            // Each request replaces the writer field, so Dispose closes only the latest writer.
            writer = new StreamWriter(request.Response.ResponseContent);
            // The indented JSON passes through JsonUtil.EncodeNonAsciiCharacters before it is
            // written, so the non-ASCII success message goes through that step too.
            writer.WriteLine(JsonUtil.EncodeNonAsciiCharacters(JsonConvert.SerializeObject(result, Newtonsoft.Json.Formatting.Indented)));
            // StreamWriter buffers its output; without Flush, the MemoryStream could be empty or
            // cut short when the response is sent.
            writer.Flush();
        }

        public string ContentType
        {
            get { return "application/json";}
        }

        public string Name
        {
            get { return name; }
        }

        public IDirectory Parent
        {
            get { return parent; }
        }

        public void Dispose()
        {
            // Closing the StreamWriter also closes the response MemoryStream it wraps.
            if (writer != null) { writer.Close(); }
        }
    }

}
