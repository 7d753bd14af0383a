/*
 * Person is the object XmlSerializer writes. Its attributes map it to a root "person" element with
 * child elements "name", "age" and "sex", and put weight on the root as an attribute. It has a
 * public parameterless constructor, which XmlSerializer needs. The properties only store values
 * and check nothing, so any int, including a negative one, is accepted.
 */
namespace XMLSerialization_VB
{
    using System.Xml.Serialization;

    [XmlRoot(ElementName="person")]
    public class Person
    {
        private string _name;
        private int _age;
        private Gender _sex;
        private int _weight;

        public Person()
        {
        }

        [XmlElement(ElementName="name")]
        public string Name
        {
            get
            {
                return this._name;
            }
            set
            {
                this._name = value;
            }
        }

        [XmlElement(ElementName="age")]
        public int Age
        {
            get
            {
                return this._age;
            }
            set
            {
                this._age = value;
            }
        }

        /// <summary>
        /// XmlSerializer writes the enum member name, for example "Female" and not 1.
        /// </summary>
        [XmlElement(ElementName="sex")]
        public Gender Sex
        {
            get
            {
                return this._sex;
            }
            set
            {
                this._sex = value;
            }
        }

        [XmlAttribute(AttributeName="weight")]
        public int Weight
        {
            get
            {
                return this._weight;
            }
            set
            {
                this._weight = value;
            }
        }
    }
}
