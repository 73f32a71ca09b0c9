/*
 * Json.NET target types for the province list response: the wrapper holds the array found under
 * the data key, and each entry carries a province's numeric ids, its code and its name in two
 * languages.
 */
namespace HardwareAgent.JsonData
{
    public class ProvinceResult
    {
        
        Province[] data1;
        
        /// <summary>
        /// JSON keys bind to these public property names, not to the private fields behind them, so
        /// renaming a property stops that key from being read.
        /// </summary>
        public Province[] data
        {
            get
            {
                return data1;
            }
            set {
                data1 = value;
            }
        }

        public ProvinceResult()
        {
        }
    }

    public class Province 
    {

      int provinceId1;
      int geoId1;
      string provinceCode1;
      string provinceName1;
      string provinceNameEn1;
    
      public int provinceId
		{
			get
			{
				return provinceId1;
			}
			set 
			{
				provinceId1 = value;
			}
		}
      public int geoId
		{
			get
			{
				return geoId1;
			}
			set 
			{
				geoId1 = value;
			}
		}

      public string provinceCode
		{
			get
			{
				return provinceCode1;
			}
			set 
			{
				provinceCode1 = value;
			}
		}

      public string provinceName
		{
			get
			{
				return provinceName1;
			}
			set 
			{
				provinceName1 = value;
			}
		}
      public string provinceNameEn
		{
			get
			{
				return provinceNameEn1;
			}
			set 
			{
				provinceNameEn1 = value;
			}
		}

      /// <summary>
      /// Returns only the local-language name, so wherever a province is turned into text it shows
      /// that name, or null when the response had no name.
      /// </summary>
      public override string ToString()
      {
          return provinceName;
      }
    }
}
