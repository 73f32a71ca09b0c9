/*
 * Shape of a response envelope with a numeric status code, a message and a PersonalData payload;
 * the class is internal, so only this assembly can name it.
 */
namespace HardwareAgent.JsonData
{
    class ResponseData
    {
        int code1;
        string message1;
        PersonalData result1;
    
        public int code
		{
			get
			{
				return code1;
			}
			set 
			{
				code1 = value;
			}
		}
        public string message
		{
			get
			{
				return message1;
			}
			set 
			{
				message1 = value;
			}
		}

        public PersonalData result
        {
            get
            {
                return result1;
            }
            set
            {
                result1 = value;
            }
        }
        
    }
 
}
