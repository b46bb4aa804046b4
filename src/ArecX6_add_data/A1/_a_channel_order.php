<?php // Placeholder for _a_channel_order.php of the ArecX6 web server: the real script is not part of this source.
