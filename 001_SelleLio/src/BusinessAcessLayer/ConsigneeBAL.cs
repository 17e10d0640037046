/*
 * Wraps a REST resource for consignee records. Each method opens its own HttpClient, sends or
 * reads JSON through Newtonsoft.Json, and turns the HTTP status into its return value. The
 * constructor builds the resource address once. Add, update, delete and single-get append a slash
 * and the numeric ID to it. Add and Update show an information box and return false only on 409
 * Conflict. The last fetched consignee and list are kept in instance fields between calls.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Net;
using System.Net.Http;
using System.Text;
using System.Threading.Tasks;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using Newtonsoft.Json;
using SelleLio.BusinessEntity;

namespace SelleLio.BusinessAcessLayer
{
   public class ConsigneeBAL
    {
         private ConnectionAccess connection;
         private string URI;
        ConsigneeEntity consignee;
        List<ConsigneeEntity> consigneeEntities;
        public ConsigneeBAL()
        {
            connection = new ConnectionAccess();
            // The base string is joined as given, so it must already end with the separator that
            // should come before "Consignees".
            this.URI = connection.BaseURIString + "Consignees";

        }

        public async Task<bool> Addconsignee(ConsigneeEntity consignee)
        {
            HttpResponseMessage responseResult;
            using (HttpClient client = new HttpClient())
            {
                var serializedConsignee = JsonConvert.SerializeObject(consignee);
                var content = new StringContent(serializedConsignee, Encoding.UTF8, "application/json");

                // Only the status code of this response is read, after the client is disposed.
                responseResult = await client.PostAsync(URI, content);
              
            }
            // Only 409 counts as failure; any other status, including server errors, falls through
            // to true.
            if (responseResult.StatusCode == HttpStatusCode.Conflict)
            {
                MessageBoxEx.Show("کد صاحب کالاتکراری است.", string.Empty,
               MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
            return true;
        }

        public async Task<bool> Updateconsignee(ConsigneeEntity consignee)
        {
            HttpResponseMessage responseResult;
            using (HttpClient client = new HttpClient())
            {
                var serializedConsignee = JsonConvert.SerializeObject(consignee);
                var content = new StringContent(serializedConsignee, Encoding.UTF8, "application/json");


                // The address becomes URI/ID, so ConsigneeID 7 gives ".../Consignees/7". A null
                // ConsigneeID formats as an empty string and leaves a trailing slash.
                responseResult = await client.PutAsync(string.Format("{0}/{1}", URI, consignee.ConsigneeID), content);
            }
            if (responseResult.StatusCode == HttpStatusCode.Conflict)
            {
                MessageBoxEx.Show("کد صاحب کالاتکراری است.", string.Empty,
               MessageBoxButtons.OK, MessageBoxIcon.Information);
                return false;
            }
            return true;
        }

        public async Task<bool> Deleteconsignee(ConsigneeEntity consignee)
        {

            using (HttpClient client = new HttpClient())
            {
                // The response is not inspected, so the method returns true whatever the server
                // answers, unless the request itself throws.
                await client.DeleteAsync(string.Format("{0}/{1}", URI, consignee.ConsigneeID));
            }
            return true;
        }

        public async Task<ConsigneeEntity> GetConsignee(int ConsigneeID)
        {


            using (HttpClient client = new HttpClient())
            {
                using (HttpResponseMessage response = await client.GetAsync(string.Format("{0}/{1}", URI, ConsigneeID)))
                {
                    if (response.IsSuccessStatusCode)
                    {
                        string consigneeJsonString = await response.Content.ReadAsStringAsync();
                        consignee = JsonConvert.DeserializeObject<ConsigneeEntity>(consigneeJsonString);

                    }
                    else
                    {
                        // A non-success status, such as 404, yields null instead of an exception.
                        consignee = null;
                    }
                }


            }
            return consignee;

        }

        public async Task<IEnumerable<ConsigneeEntity>> GetAllConsignees()
        {
            // Clearing first means a failed request returns an empty list, or null if no call has
            // succeeded yet. A list returned by an earlier call is the same object, so that list
            // is emptied too.
            if (consigneeEntities != null)
                consigneeEntities.Clear();


            using (HttpClient client = new HttpClient())
            {

                using (HttpResponseMessage response = await client.GetAsync(URI))
                {
                    if (response.IsSuccessStatusCode)
                    {
                        string consigneesJsonString = await response.Content.ReadAsStringAsync();
                        // The body must be a JSON array. It is read into an array and copied into
                        // a new list, which replaces the cleared one.
                        consigneeEntities = JsonConvert.DeserializeObject<ConsigneeEntity[]>(consigneesJsonString).ToList();
                    }
                }
            }
            return consigneeEntities;

        }
    }
}
