namespace QUASAREN
{
    class GlobalConst
    {
        /// <summary>
        /// Отступ для создания нового блока
        /// </summary>
        public const int StepXforNextDevice = 100;
        /// <summary>
        /// Отступ для создания нового блока
        /// </summary>
        public const int StepYforNextDevice = 100;
        /// <summary>
        /// Размер закраски вокруг блока.
        /// </summary>
        public const int SizeBorderBlock = 5;
        /// <summary>
        /// Координаты X иницилизации новым блокам.
        /// </summary>
        public const int InitXPosition = -1000;
        /// <summary>
        /// Координаты Y иницилизации новым блокам.
        /// </summary>
        public const int InitYPosition = -1000;

        public const string NameAlgEncryption = "SHA1";
        public static int INDEX = 0;
    }
}
