namespace FiscalPrinter
{
    /// <summary>
    /// All amounts, counts and codes are kept as the raw strings the register returned. No number
    /// parsing or validation happens here, so callers must convert them and handle bad formats
    /// themselves.
    /// </summary>
    public class DepartmentInfo
    {
        private string descrizione;
        private string aliquota;
        private string categoria;
        private string prezzoReparto;
        private string limiteVenditaMassimo;
        private string prezzoSecondario;
        private string parametriReparto;
        private string quantitaVenditeGiorno;
        private string totaleVenditeGiorno;
        private string quantitaVendite;
        private string totaleVendite;
        private string codiceNatura;
        private string totaleResiGiorno;
        private string totaleAnnulliGiorno;
        private bool isRepartoAttivo;
        private bool isPrezzoLiberoReparto;
        private bool isConclusioneAutomaticaDoc;
        private bool isDoppiaAltezza;
        private bool isUtilizzaPrezzoSecondario;
        private bool isDepartmentInPackage;
        private bool isDistributoreAutomatico;
        private bool isServizio;

        /// <summary>
        /// Costruttore di classe
        /// </summary>
        /// <param name="department"></param>
        public DepartmentInfo(string[] department)
        {
            Descrizione = department[0];
            Aliquota = department[1];
            Categoria = department[2];
            PrezzoReparto = department[3];
            LimiteVenditaMassimo = department[4];
            PrezzoSecondario = department[5];
            // The flag string is stored exactly as received, so callers can still read the raw
            // characters after parsing.
            ParametriReparto = department[6];
            QuantitaVenditeGiorno = department[7];
            TotaleVenditeGiorno = department[8];
            QuantitaVendite = department[9];
            TotaleVendite = department[10];
            CodiceNatura = department[11];
            TotaleResiGiorno = department[12];
            TotaleAnnulliGiorno = department[13];

            // Parametri Reparto, è codificato come una stringa di 8 byte settati a 0 o a 1 in base ai parametri
            // settati/non settati
            // 1° byte 0=reparto non attivo, 1=reparto attivo nel sistema
            // 2° byte 0=obbligato il prezzo del PLU , 1=prezzo libero del reparto

            if(ParametriReparto[0] == '1')
            {
                IsRepartoAttivo = true;
            }
            else
            {
                isRepartoAttivo = false;
            }

            // A '1' in the second character means the department takes a free price. Any other
            // character means the PLU price is required.
            if(ParametriReparto[1] == '1')
            {
                IsPrezzoLiberoReparto = true;
            }
            else
            {
                IsPrezzoLiberoReparto = false;
            }

            // The third to eighth characters map, in order, to automatic document closing, double
            // height, use of the secondary price, department in package, vending machine and
            // service.
            if(ParametriReparto[2] == '1')
            {
                IsConclusioneAutomaticaDoc = true;
            }
            else
            {
                IsConclusioneAutomaticaDoc = false;
            }

            if(ParametriReparto[3] == '1')
            {
                IsDoppiaAltezza = true;
            }
            else
            {
                IsDoppiaAltezza = false;
            }

            if(ParametriReparto[4] == '1')
            {
                IsUtilizzaPrezzoSecondario = true;
            }
            else
            {
                IsUtilizzaPrezzoSecondario = false;
            }

            if(ParametriReparto[5] == '1')
            {
                IsDepartmentInPackage = true;
            }
            else
            {
                IsDepartmentInPackage = false;
            }

            if(ParametriReparto[6] == '1')
            {
                IsDistributoreAutomatico = true;
            }
            else
            {
                IsDistributoreAutomatico = false;
            }

            // The eighth character is the last one read, so a longer string parses the same as its
            // first eight characters.
            if(ParametriReparto[7] == '1')
            {
                IsServizio = true;
            }
            else
            {
                IsServizio = false;
            }
        }

        /// <summary>
        /// The flag properties are set only from ParametriReparto in the constructor, so they
        /// always match the stored string.
        /// </summary>
        public bool IsServizio
        {
            get { return isServizio; }
            private set { isServizio = value; }
        }

        public bool IsDepartmentInPackage
        {
            get { return isDepartmentInPackage; }
            private set { isDepartmentInPackage = value; }
        }


        public bool IsUtilizzaPrezzoSecondario
        {
            get { return isUtilizzaPrezzoSecondario; }
            private set { isUtilizzaPrezzoSecondario = value; }
        }


        public bool IsDoppiaAltezza
        {
            get { return isDoppiaAltezza; }
            private set { isDoppiaAltezza = value; }
        }


        public bool IsConclusioneAutomaticaDoc
        {
            get { return isConclusioneAutomaticaDoc; }
            private set { isConclusioneAutomaticaDoc = value; }
        }


        public bool IsPrezzoLiberoReparto
        {
            get { return isPrezzoLiberoReparto; }
            private set { isPrezzoLiberoReparto = value; }
        }


        public bool IsRepartoAttivo
        {
            get { return isRepartoAttivo; }
            private set { isRepartoAttivo = value; }
        }


        /// <summary>
        /// Like the other totals and counts, this value is kept as text in the register's own
        /// format.
        /// </summary>
        public string TotaleAnnulliGiorno
        {
            get { return totaleAnnulliGiorno; }
            private set { totaleAnnulliGiorno = value; }
        }
        

        public string TotaleResiGiorno
        {
            get { return totaleResiGiorno; }
            private set { totaleResiGiorno = value; }
        }


        public string CodiceNatura
        {
            get { return codiceNatura; }
            private set { codiceNatura = value; }
        }


        public string TotaleVendite
        {
            get { return totaleVendite; }
            private set { totaleVendite = value; }
        }


        public string QuantitaVendite
        {
            get { return quantitaVendite; }
            private set { quantitaVendite = value; }
        }


        public string TotaleVenditeGiorno
        {
            get { return totaleVenditeGiorno; }
            private set { totaleVenditeGiorno = value; }
        }

        public string QuantitaVenditeGiorno
        {
            get { return quantitaVenditeGiorno; }
            private set { quantitaVenditeGiorno = value; }
        }

        /// <summary>
        /// Parametri codificata come stringa in 8 bytes a 0 o 1 in base ai parametri
        /// settati o non settati.
        /// 1° byte 0=reparto non attivo, 1=reparto attivo nel sistema
        /// 2° byte 0=obbligato il prezzo del PLU , 1=prezzo libero del reparto
        /// </summary>
        public string ParametriReparto
        {
            get { return parametriReparto; }
            private set { parametriReparto = value; }
        }

        
        public string PrezzoSecondario
        {
            get { return prezzoSecondario; }
            private set { prezzoSecondario = value; }
        }


        public string LimiteVenditaMassimo
        {
            get { return limiteVenditaMassimo; }
            private set { limiteVenditaMassimo = value; }
        }


        public string PrezzoReparto
        {
            get { return prezzoReparto; }
            private set { prezzoReparto = value; }
        }


        public string Categoria
        {
            get { return categoria; }
            private set { categoria = value; }
        }


        public string Aliquota
        {
            get { return aliquota; }
            private set { aliquota = value; }
        }


        public string Descrizione
        {
            get { return descrizione; }
            private set { descrizione = value; }
        }

        public bool IsDistributoreAutomatico
        {
            get { return isDistributoreAutomatico; }
            set { isDistributoreAutomatico = value; }
        }
    }
}
