/*
 * Calls the registry and logging web APIs over HTTP. The two registry requests fetch the
 * provinces, then the departments of a chosen province. Each one decodes a JSON envelope and hands
 * back its data array, or an empty array when the server answers with a non-success status. The
 * log call records a link between a farmer and an officer and attaches this machine's first IPv4
 * address found through DNS. Each call builds its own HttpClient and disposes of it when done;
 * only the two configured base URLs are shared.
 */
using System;
using System.Collections.Generic;
using System.Net.Http;
using System.Net.Http.Headers;
using System.Threading.Tasks;
using HardwareAgent.JsonData;
using Newtonsoft.Json;
using HardwareAgent;
using System.Net;
using System.Net.Sockets;

namespace HardwareAgent
{
    public class LogWebService
    {

        /// <summary>
        /// Read once, when the class is first used. Paths are appended as plain text, so the
        /// setting needs a trailing slash: a base ending in /api/ yields /api/provinces.do.
        /// </summary>
        private static readonly string URL = Properties.Settings.Default.RegistryApiUrl;
        /// <summary>
        /// An empty relative address makes GetAsync request the BaseAddress itself, which already
        /// holds the full endpoint.
        /// </summary>
        private const string urlParameters = "";

        public static async Task<Province[]> RequestProvinces() 
        {
            Province[] provinces;
            using (var client = new HttpClient())
            {

                client.BaseAddress = new Uri(URL + "provinces.do");
                client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));

                // List data response.
                HttpResponseMessage response = await client.GetAsync(urlParameters);
                

                if (response.IsSuccessStatusCode)
                {

                    string content = await response.Content.ReadAsStringAsync();
                    ProvinceResult provinceresult = JsonConvert.DeserializeObject<ProvinceResult>(content);
                    // Json.NET leaves data null when the body has no data key, so callers can get
                    // null here rather than an empty array.
                    provinces = provinceresult.data; 

                }
                else
                {
                    Console.WriteLine("{0} ({1})", (int)response.StatusCode, response.ReasonPhrase);
                    // A failed status is only logged, so callers cannot tell it apart from a
                    // server that returned no provinces.
                    provinces = new Province[0];
                }
            }

            return provinces;

        }

        public static async Task<Department[]> RequestDepartments(int provinceId)
        {
            Department[] departments;
            using (var client = new HttpClient())
            {

                // For provinceId 10, this requests URL + "depts/province/10.do".
                client.BaseAddress = new Uri(URL + "depts/province/" + provinceId + ".do");
                client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue("application/json"));

                // List data response.
                HttpResponseMessage response = await client.GetAsync(urlParameters);


                if (response.IsSuccessStatusCode)
                {

                    string content = await response.Content.ReadAsStringAsync();

                    DepartmentResult departmentResult = JsonConvert.DeserializeObject<DepartmentResult>(content);

                    departments = departmentResult.data;

                }
                else
                {
                    Console.WriteLine("{0} ({1})", (int)response.StatusCode, response.ReasonPhrase);
                    departments = new Department[0];
                }
            }

            return departments;

        }

	    /// <summary>
	    /// The returned task carries any exception from the request or the address lookup, so a
	    /// caller that does not wait for it is not brought down by one.
	    /// </summary>
	    public static async Task insertloglinkage(string farmerPID, string officerPID, string userId) {
            string url = Properties.Settings.Default.LogApiUrl + "log/linkage?";
            // Null ids become empty strings and every value is percent-escaped, so a userId of "a
            // b" is sent as userId=a%20b.
            string queryString = "userId=" + Uri.EscapeDataString(userId ?? string.Empty)
                + "&farmerPid=" + Uri.EscapeDataString(farmerPID ?? string.Empty)
                + "&officerPid=" + Uri.EscapeDataString(officerPID ?? string.Empty)
                + "&ipAddress=" + Uri.EscapeDataString(GetLocalIPAddress());
            string url_call = url + queryString;

            Console.WriteLine("insert log url = " + url_call);

            using (var client = new HttpClient()) {
			
			    client.BaseAddress = new Uri( url_call );
			    client.DefaultRequestHeaders.Accept.Add(new MediaTypeWithQualityHeaderValue(
					    "application/json"));

			    // List data response.
			    HttpResponseMessage response = client.GetAsync(urlParameters).Result;  // Blocking call!

			    if (response.IsSuccessStatusCode) {

                    string content = await response.Content.ReadAsStringAsync();

                    DepartmentResult departmentResult = JsonConvert.DeserializeObject<DepartmentResult>(content);

                    Console.WriteLine("insert log response : " + content );

			    } else {
				    Console.WriteLine("{0} ({1})",(int)response.StatusCode,
						    response.ReasonPhrase);
			    }
		    }

	    }

         /// <summary>
         /// Returns the first IPv4 address in this host's DNS entry, in the order DNS lists them.
         /// IPv6 addresses are skipped, and an exception is thrown when none is IPv4.
         /// </summary>
         public static string GetLocalIPAddress()
        {
            var host = Dns.GetHostEntry(Dns.GetHostName());
            foreach (var ip in host.AddressList)
            {
                if (ip.AddressFamily == AddressFamily.InterNetwork)
                {
                    return ip.ToString();
                }
            }
            throw new Exception("No network adapters with an IPv4 address in the system!");
        }

    }
}
